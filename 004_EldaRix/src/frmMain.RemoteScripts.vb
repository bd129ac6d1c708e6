' Part of the main form that handles the client list's menu, key and task actions: connecting to
' the selected computers over VNC, RDP, the Java viewer, a web browser or telnet, deleting or
' ignoring entries, and launching remote scripts, scheduled-task editors, logged-on-user checks
' and VNC version checks. The longer jobs run on new threads that read the selected group and
' computers themselves, report progress through the status text sp1 and set ShouldRefresh when
' done. A worker started with no arguments gets its per-run value from its thread's Name: a script
' name for RemoteScriptThread, a computer name with dots turned into "~" for the scheduled-task
' worker. A remote script run goes from LaunchRemoteScript to RemoteScriptThread, which starts a
' remoteExec per reachable computer, logs it, then appends a closing block to vncscan.cmd in the
' user's application data folder.
Imports System.Windows.Forms
Imports System.DirectoryServices
Imports Microsoft.Win32
Imports System.Threading
Imports System.IO
Imports System.Net.Mail

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Background worker started by mnuWhosLoggedOn_Click. It walks the selected computers, asks
    ''' ConsoleUser for the console user of each one, and stores any non-empty answer as that
    ''' computer's last user in the group it read at the start.
    ''' </summary>
    Private Sub LoggedOnThread()
        'This is where I'm going to run a loop and set the last user text off to the side
        sp1.Text = "Working..."
        Dim LoggedOn As String
        Dim tempArray1 As New ArrayList

        Dim L2 As Integer
        ' The group is read once before the loop, so all results are written to the same group
        ' even if the selection changes while the thread runs.
        Dim GrabGroupName As String = EldaRix.SelectedGroup
        tempArray1 = SelectedComputers(True)

        For L2 = 0 To tempArray1.Count - 1
            Dim lComputer As lComputer = tempArray1(L2)
            If lComputer.Address <> "" Then
                ' Only computers with an address and a true Pinged flag are queried; the rest are
                ' skipped without any status message.
                If lComputer.Pinged = True Then
                    sp1.Text = "Finding who is logged into " & lComputer.Address & "..."
                    LoggedOn = ConsoleUser(lComputer.HostName, GrabGroupName)

                    'Lets put it in the database
                    If LoggedOn <> "" Then
                        ' An empty answer leaves the stored last user as it was instead of
                        ' blanking it.
                        gComputer.LastUser(lComputer.HostName, GrabGroupName) = LoggedOn
                    End If

                End If
            End If
        Next
        sp1.Text = ""
        ' Set after the loop whether or not any user was found.
        ShouldRefresh = True
    End Sub

    Private Sub mnuWhosLoggedOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clients2_5.Click
        CheckForServiceAccount()
        Dim FL2 As New System.Threading.Thread(AddressOf Me.LoggedOnThread)
        FL2.Start()
    End Sub

    ''' <summary>
    ''' Delete asks for confirmation and removes the selected rows before deleting them from the
    ''' group; F5 and F8 both refresh the list, F9 starts a background scan, and Ctrl+A selects
    ''' every row.
    ''' </summary>
    Private Sub lstClients_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstClients.KeyUp
        Dim Idx As Integer
        Select Case e.KeyCode
            Case Keys.Delete
                If MsgBox("Are you sure that you'd like to delete the selected item(s)?", MsgBoxStyle.YesNo, "Delete Items?") = MsgBoxResult.Yes Then
                    Dim LPc As Int32 = lstClients.SelectedItems.Count
                    If LPc > 0 Then
                        If LPc = 1 Then
                            Dim cToDelete(1) As String
                            ' Idx is never assigned, so it stays 0 and this reads the first (only)
                            ' selected item.
                            cToDelete(0) = lstClients.SelectedItems(Idx).Text
                            Try
                                lstClients.SelectedItems(Idx).Remove()
                            Catch eFF As Exception
                            End Try
                            DeleteComputers(cToDelete, EldaRix.SelectedGroup)
                        Else
                            ' The array has Count + 2 slots; only the first LPc are filled, the
                            ' rest stay Nothing when passed to DeleteComputers.
                            Dim cToDelete(lstClients.SelectedItems.Count + 1) As String
                            ' Walks the selection from the end because removing a row also removes
                            ' it from SelectedItems; with three rows selected, indices 2, 1, 0
                            ' stay valid as each one goes, while going upwards would skip rows.
                            For i = LPc - 1 To 0 Step -1
                                cToDelete(i) = lstClients.SelectedItems(i).Text
                                Try
                                    lstClients.SelectedItems(i).Remove()
                                Catch eH As Exception
                                End Try
                            Next
                            DeleteComputers(cToDelete, EldaRix.SelectedGroup)
                        End If
                    End If
                End If
            Case Keys.Enter
                Try
                    Dim LPc As Int32 = lstClients.SelectedItems.Count
                Catch eB As Exception
                    MsgBox(eB.Message)
                End Try
            Case Keys.F8
                RefreshClients()
            Case Keys.F5
                RefreshClients()
            Case Keys.F9
                BeginBGScan()
            Case Keys.F6
            Case Keys.F7
        End Select

        ' Each row's Selected is set one by one; any exception partway through is swallowed,
        ' leaving the rows selected so far.
        If e.Control = True And e.KeyCode = Keys.A Then
            Try
                Dim I As Int32
                For I = 0 To lstClients.Items.Count - 1
                    lstClients.Items(I).Selected = True
                Next
            Catch

            End Try

        End If

    End Sub

    Private Sub mnuConnectVNC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clients3_1.Click
        ' Only tab 0, the client list, starts a connection; on the other tabs the command does
        ' nothing.
        Dim i = RightTab.SelectedTabIndex
        Select Case i
            Case 0
                ConnectToVNC(False)
                Try
                    ' Column 8 of the first selected row is stamped with the current date and
                    ' time; if nothing is selected the exception is swallowed.
                    lstClients.SelectedItems(0).SubItems(8).Text = Now.ToShortDateString & " " & Now.ToShortTimeString
                Catch

                End Try
            Case 1

            Case 2
        End Select
    End Sub

    ''' <summary>
    ''' Late-bound handler: stamps the sender's Tag with the current time and writes an RDP connect
    ''' entry to cLog using the sender's text and the selected group.
    ''' </summary>
    Private Sub TSConnected(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.Tag = Now().ToString
        cLog.ConnectAction(sender.text, SelectedGroup, Now.ToString, "Connecting to RDP (New)", 1)

    End Sub

    Private Sub tskNewGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim NGP As New frmGroupProperties
        NGP.Show()
        ' Spinning on DoEvents keeps the UI responsive while the group properties form is open, so
        ' FillScanNames only runs after that form is hidden or closed.
        While NGP.Visible = True
            Application.DoEvents()
        End While
        FillScanNames()
    End Sub

    Private Sub tskConnectVNC_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i = RightTab.SelectedTabIndex
        Select Case i
            Case 0
                ConnectToVNC(False)
        End Select
    End Sub


    Private Sub tskConnectTS_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ConnectToSelectedTS()
    End Sub

    Private Sub frmMain_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F1 Then
            Dim myPDF As String = Application.StartupPath & "\vncscan.pdf"
            Try
                System.Diagnostics.Process.Start(myPDF)
            Catch eX As Exception
                MsgBox("Could not open the help file.  Please visit http://www.selrolio.com" & vbNewLine & vbNewLine & eX.Message)
            End Try

        End If
    End Sub

    Private Sub mnuSmartSizing_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabs4.Click
        Try
            ' Tab 0 holds the client list; remote session tabs start at index 1 and carry the
            ' SelrolioRDP, which holds the RDP control, as their first child.
            If RightTab.SelectedTabIndex > 0 Then
                ' SP() decides which RDP control type the tab is expected to hold; both branches
                ' toggle SmartSizing and set the menu item's check to the new state.
                If SP() = True Then
                    Dim TS As AxMSTSCLib.AxMsRdpClient6NotSafeForScripting = CType(RightTab.Tabs(RightTab.SelectedTabIndex).AttachedControl.Controls(0), RDPNew.SelrolioRDP).RDP
                    If TS.AdvancedSettings2.SmartSizing = True Then
                        TS.AdvancedSettings2.SmartSizing = False
                    Else
                        TS.AdvancedSettings2.SmartSizing = True
                    End If
                    sender.Checked = TS.AdvancedSettings2.SmartSizing
                Else
                    ' Here the tab's first child is used directly as the older RDP control; if the
                    ' cast fails in either branch the exception is swallowed and nothing changes.
                    Dim TS As AxMSTSCLib.AxMsRdpClient3 = RightTab.Tabs(RightTab.SelectedTabIndex).AttachedControl.Controls(0)
                    If TS.AdvancedSettings2.SmartSizing = True Then
                        TS.AdvancedSettings2.SmartSizing = False
                    Else
                        TS.AdvancedSettings2.SmartSizing = True
                    End If
                    sender.Checked = TS.AdvancedSettings2.SmartSizing
                End If

            End If
        Catch Eg As Exception

        End Try

    End Sub

    Private Sub RightTab_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs)
        RightTab.SelectedTabIndex = 0
    End Sub

    ''' <summary>
    ''' When the page is disposed the tab control is hidden, switched back to the client list tab
    ''' and shown again.
    ''' </summary>
    Private Sub tPage_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles tPage.Disposed
        Dim str As String = sender.name
        RightTab.Visible = False
        RightTab.SelectedTabIndex = 0
        RightTab.Visible = True
    End Sub

    Private Sub mnuEditSchedTasks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clients2_1.Click
        CheckForServiceAccount()
        Try
            Dim SelComputers() As String = GetSelectedComputers(True)
            Dim i As Integer
            For i = 0 To UBound(SelComputers)
                If SelComputers(i) <> "" Then
                    Try
                        Dim NewPopper As New System.Threading.Thread(AddressOf LaunchingScheduledTasks)
                        NewPopper.Name = Replace(SelComputers(i), ".", "~")
                        NewPopper.Start()
                    Catch eG As Exception

                    End Try

                End If
            Next
        Catch eD As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs VersionCheckThread off the UI thread so checking many computers does not freeze the
    ''' form.
    ''' </summary>
    Private Sub mnuCheckVNCVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clients1_8.Click
        Dim FL2 As New System.Threading.Thread(AddressOf Me.VersionCheckThread)
        FL2.Start()
    End Sub

    Private Sub VersionCheckThread()
        Dim GroupName As String = EldaRix.SelectedGroup
        Dim tempArray1 As New ArrayList
        ' Every selected computer with an address is checked; ShouldRefresh is set only when the
        ' selection had at least one entry.
        tempArray1 = SelectedComputers(True)
        If tempArray1.Count > 0 Then
            For L2 = 0 To tempArray1.Count - 1
                Dim Computer As String = CType(tempArray1(L2), lComputer).HostName
                Dim IP As String = CType(tempArray1(L2), lComputer).Address
                If IP <> "" Then
                    sp1.Text = "Trying to check VNC version on " & IP & "..."
                    CheckVersion(IP, Computer, GroupName)
                End If
            Next
            ShouldRefresh = True
        End If
    End Sub


    ''' <summary>
    ''' Collects the first line of path.txt from every direct subfolder of JobRoot as a sorted list
    ''' without duplicates. A missing or unreadable JobRoot makes GetDirectories throw, leaving
    ''' DFolders Nothing and giving an empty list; e.g. two folders whose path.txt both read
    ''' Tools\Net add a single entry.
    ''' </summary>
    Private Function GetScriptFolders(ByVal JobRoot As String) As ArrayList
        Dim Folders As New ArrayList
        Dim DFolders() As IO.DirectoryInfo
        Dim Ri As String = ""

        Try
            DFolders = New DirectoryInfo(JobRoot).GetDirectories()
        Catch

        End Try


        If DFolders IsNot Nothing AndAlso DFolders.GetLength(0) > 0 Then
            For i = 0 To UBound(DFolders)
                Ri = ""
                If System.IO.File.Exists(DFolders(i).FullName & "\path.txt") Then
                    Dim RFiles As New StreamReader(DFolders(i).FullName & "\path.txt")
                    ' ReadLine gives Nothing for an empty file; VB's <> treats Nothing as "", so
                    ' such folders are skipped like those without path.txt.
                    Ri = RFiles.ReadLine()
                    RFiles.Close()
                    RFiles.Dispose()
                End If
                If Ri <> "" Then
                    If Not Folders.Contains(Ri) Then Folders.Add(Ri)
                End If

            Next
        End If

        Try
            Folders.Sort()
        Catch

        End Try


        Return Folders
    End Function
    Private Sub AddNodes(ByVal JobRoot As Object)
        Dim DFolders() As IO.DirectoryInfo
        Dim Ri As String = ""

        ' JobRoot is created if missing; if that fails the user is told and GetDirectories below
        ' throws, so no folders are read.
        If System.IO.Directory.Exists(JobRoot) = False Then
            Try
                System.IO.Directory.CreateDirectory(JobRoot)
            Catch
                MsgBox("Could not create the scripts folder.  Please make sure that you have read/write access to " & JobRoot)
            End Try
        End If
        Try
            DFolders = New DirectoryInfo(JobRoot).GetDirectories()
        Catch

        End Try


        If DFolders IsNot Nothing AndAlso DFolders.GetLength(0) > 0 Then
            For i = 0 To UBound(DFolders)
                Ri = ""
                If System.IO.File.Exists(DFolders(i).FullName & "\path.txt") Then
                    Dim RFiles As New StreamReader(DFolders(i).FullName & "\path.txt")
                    Ri = RFiles.ReadLine()
                    RFiles.Close()
                    RFiles.Dispose()
                End If
                If Ri <> "" Then

                End If

            Next
        End If
    End Sub


    ''' <summary>
    ''' Worker started by LaunchRemoteScript; its thread Name is the script's name and picks the
    ''' folder under ScriptsRoot holding script.xml. Optionally shows the script editor first, then
    ''' runs the script on each selected computer and appends the closing block to vncscan.cmd.
    ''' </summary>
    Private Sub RemoteScriptThread()
        DW("Entered RemoteScriptThread - Name=" & Thread.CurrentThread.Name)
        'The purpose of this sub is to create a script that runs within vncscan in the background to allow for a better (and less error prone) launching process
        'This will be used for every script, and will allow for several script instances to run, with the different actions being performed
        'each by a user defined computer.  
        Dim FileName As String = Application.UserAppDataPath & "\vncscan.cmd"
        DW("FileName = " & Application.UserAppDataPath & "\vncscan.cmd")

        Dim sw As System.IO.StreamWriter

        Dim myName As String = Thread.CurrentThread.Name
        Dim ScriptFile As String = ScriptsRoot & "\" & myName & "\script.xml"
        Dim X As New clsXML.Settings("Jobs", ScriptFile)
        ' The setting is a string compared to True, so VB converts it to Boolean; the default
        ' "False" skips the editor.
        If X.GetSettingStr("Job", "showeditor", "False") = True Then
            If System.IO.File.Exists(ScriptFile) = True Then
                ScriptEditor = New frmRemoteScript(True)
                ScriptEditor.EditJob(ScriptFile)
                ScriptEditor.Show()
                ' The thread waits here until the editor form is hidden, so the script starts only
                ' after editing is finished.
                While ScriptEditor.Visible = True
                    Application.DoEvents()
                End While
            End If

        End If
        ' Selected computers and group are read after the editor closes, so the script runs on the
        ' selection current at that moment.
        Dim SelComputers() As String = GetSelectedComputers(True)
        Dim ScriptGroup As String = SelectedGroup

        Dim i As Integer

        Dim L As Integer = 0
        Try
            ' If GetSelectedComputers gives Nothing, GetLength throws, L stays 0 and nothing is
            ' run.
            L = SelComputers.GetLength(0)
        Catch

        End Try
        DW("There where " & L & " computers selected")
        If L > 0 Then
            Try
                For i = 0 To UBound(SelComputers)
                    If SelComputers(i) <> "" Then
                        sp1.Text = "Script " & myName & " starting on " & SelComputers(i)
                        DW("Script " & myName & " starting on " & SelComputers(i))
                        Dim ComputerName As String
                        ' A selected entry that is not an IP is used as the host name; for an IP
                        ' the host name is looked up in the group settings.
                        If IsRealIP(SelComputers(i)) = False Then
                            ComputerName = SelComputers(i)
                        Else
                            ComputerName = GroupSettings.GetHostNameFromIP(SelComputers(i), ScriptGroup)
                        End If
                        Dim PingP As Boolean = True

                        ' With PingFirst off, every non-empty entry is treated as reachable and
                        ' the script is launched.
                        If PS.PingFirst = True Then
                            PingP = sPing(SelComputers(i))
                        End If
                        If PingP = True Then
                            ' rExec is a form field, replaced by a new remoteExec for each
                            ' computer, so after the loop it refers to the last one started.
                            rExec = New remoteExec
                            rExec.StartScripting(SelComputers(i), myName, ScriptGroup, ComputerName, True, False)
                            Dim m1 As New EldaRix.VNCScanSettings.MaintenanceLogs
                            m1.AddLog(SelComputers(i), myName & "(Remote Script)", "Launched remote script: " & myName)
                        Else
                            DW("Failed to run script on " & SelComputers(i) & " because it failed to ping")
                        End If
                        DW("Script " & myName & " finished creating")
                    End If
                Next

                Try
                    ' Opening in append mode creates the file if it is missing. A failure here is
                    ' only written to DW and ends the thread without clearing the status text.
                    sw = New StreamWriter(FileName, True)
                Catch ex As Exception
                    DW(ex.ToString)
                    Exit Sub
                End Try
                Try
                    sw.WriteLine("@Echo Script is complete.")
                    ' The appended lines make the command file print a completion message, delete
                    ' itself and wait for a key press when it is run.
                    sw.WriteLine("del """ & FileName & """")
                    sw.WriteLine("pause")
                Catch ex As Exception
                    MsgBox(GetLang("msg30") & FileName & vbNewLine & "Error: " & ex.Message)
                    Try
                        sw.Close()
                    Catch

                    End Try
                    sp1.Text = ""
                    Exit Sub
                End Try
                sw.Close()
            Catch eX As Exception
                MsgBox(GetLang("msg31") & FileName & vbNewLine & "Error: " & eX.Message)
                sp1.Text = ""
                Exit Sub
            End Try
            sp1.Text = ""
        Else

        End If


    End Sub

    ''' <summary>
    ''' Single-computer form of RemoteScriptThread: the script name, computer name, address and
    ''' group come in as arguments instead of from the thread and the selection. The script is
    ''' started against Address, and the log entry uses ComputerName.
    ''' </summary>
    Private Sub RemotescriptByName(ByVal ComputerName As String, ByVal Address As String, ByVal GroupName As String, ByVal myName As String)
        'The purpose of this sub is to create a script that runs within vncscan in the background to allow for a better (and less error prone) launching process
        'This will be used for every script, and will allow for several script instances to run, with the different actions being performed
        'each by a user defined computer.  
        Dim FileName As String = Application.UserAppDataPath & "\vncscan.cmd"
        DW("FileName = " & Application.UserAppDataPath & "\vncscan.cmd")

        Dim sw As System.IO.StreamWriter

        Dim ScriptFile As String = ScriptsRoot & "\" & myName & "\script.xml"
        Dim X As New clsXML.Settings("Jobs", ScriptFile)
        If X.GetSettingStr("Job", "showeditor", "False") = True Then
            If System.IO.File.Exists(ScriptFile) = True Then
                ScriptEditor = New frmRemoteScript(True)
                ScriptEditor.EditJob(ScriptFile)
                ScriptEditor.Show()
                While ScriptEditor.Visible = True
                    Application.DoEvents()
                End While
            End If

        End If
        Try
            ' With an empty ComputerName nothing is launched, but the closing block is still
            ' appended to vncscan.cmd below.
            If ComputerName <> "" Then
                sp1.Text = "Script " & myName & " starting on " & ComputerName
                DW("Script " & myName & " starting on " & ComputerName)
                Dim IpAddress As String
                If IsRealIP(Address) = False Then
                    IpAddress = ComputerName
                Else
                    IpAddress = GroupSettings.GetHostNameFromIP(ComputerName, GroupName)
                End If

                Dim PingP As Boolean = True

                If PS.PingFirst = True Then
                    ' Reachability is checked on Address, the same value handed to StartScripting.
                    PingP = sPing(Address)
                End If
                If PingP = True Then
                    rExec = New remoteExec
                    rExec.StartScripting(Address, myName, GroupName, ComputerName, True, False)
                    Dim m1 As New EldaRix.VNCScanSettings.MaintenanceLogs
                    m1.AddLog(ComputerName, myName & "(Remote Script)", "Launched remote script: " & myName)
                Else
                    DW("Failed to run script on " & ComputerName & " because it failed to ping")
                End If
                DW("Script " & myName & " finished creating")
            End If


            Try
                sw = New StreamWriter(FileName, True)
            Catch ex As Exception
                DW(ex.ToString)
                Exit Sub
            End Try
            Try
                sw.WriteLine("@Echo Script is complete.")
                sw.WriteLine("del """ & FileName & """")
                sw.WriteLine("pause")
            Catch ex As Exception
                MsgBox(GetLang("msg30") & FileName & vbNewLine & "Error: " & ex.Message)
                Try
                    sw.Close()
                Catch

                End Try
                sp1.Text = ""
                Exit Sub
            End Try
            sw.Close()
        Catch eX As Exception
            MsgBox(GetLang("msg31") & FileName & vbNewLine & "Error: " & eX.Message)
            sp1.Text = ""
            Exit Sub
        End Try
        sp1.Text = ""


    End Sub

    ''' <summary>
    ''' Menu handler for a script entry: the clicked item's text becomes the worker thread's Name
    ''' and so the script folder name used by RemoteScriptThread.
    ''' </summary>
    Private Sub LaunchRemoteScript(ByVal sender As Object, ByVal e As System.EventArgs)
        'Stop the clean timer
        CleanTempTimer.Stop()

        'wait 300000 milliseconds
        CleanTempTimer.Interval = 300000

        'start the clean timer
        CleanTempTimer.Start()
        Dim FL2 As New System.Threading.Thread(AddressOf Me.RemoteScriptThread)
        FL2.Name = sender.text

        FL2.Start()
    End Sub

    ''' <summary>
    ''' Checks the user name and password against the given computer through clsWindowsAuth, with
    ''' TimeOutVal set to 7000, and returns its result.
    ''' </summary>
    Private Function AuthUser(ByVal UserName As String, ByVal Password As String, ByVal Computer As String) As Boolean
        Dim auth As New clsWindowsAuth(UserName, Password, Computer)
        auth.TimeOutVal = 7000
        Return auth.UserAuth()

    End Function

    Private Sub mnuChangeWindowsPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clients2_6.Click
        CheckForServiceAccount()
        Dim SelComputers() As String
        Dim SelComputers2 As ArrayList
        Try
            SelComputers = GetSelectedComputers(True)
        Catch
            Exit Sub
        End Try

        ' If gives an empty array when GetSelectedComputers returns Nothing, so the wizard always
        ' receives a list, possibly empty.
        SelComputers2 = New ArrayList(If(SelComputers, New String() {}))
        Dim oFrm As New frmWindowsPasswordWizard(SelComputers2)
        oFrm.Show()

    End Sub

    Private Sub mnuConnectJava_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clients3_4.Click
        Try
            Dim sComputer() As String = GetSelectedComputers(False)
            If sComputer(0) <> "" Then
                ' Opens the default browser at port 5800 of the first selected computer; an empty
                ' first entry or no selection opens nothing.
                Process.Start("http://" & sComputer(0) & ":5800")
            End If

        Catch

        End Try
        Try
            ' Stamped even if no browser was opened, as long as a row is selected.
            lstClients.SelectedItems(0).SubItems(8).Text = Now.ToShortDateString & " " & Now.ToShortTimeString
        Catch

        End Try
    End Sub

    Private Sub mnuWebBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clients3_6.Click
        Try
            Dim sComputer() As String = GetSelectedComputers(False)
            ' No check for an empty name; any exception, such as no selection, is swallowed.
            Process.Start("http://" & sComputer(0))
        Catch

        End Try
    End Sub

    Private Sub mnuTelnetTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clients3_7.Click
        ConnecttoTelnet()
    End Sub

    Private Sub mnuEditIgnores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Groups3.Click
        If SelectedGroup <> "" Then
            Dim frm1 As New frmIgnoreList(SelectedGroup)
            frm1.Show()
        End If

    End Sub

    Private Sub mnuAddToIgnore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clients1_9.Click
        Try
            If lstClients.SelectedItems.Count > 0 Then
                ' Sized to exactly one slot per selected row; a row without a second column leaves
                ' its slot Nothing.
                Dim tempArray1(lstClients.SelectedItems.Count - 1) As String
                For I = 0 To lstClients.SelectedItems.Count - 1
                    Try
                        ' Column 1 of each selected row is what gets added to the ignore list.
                        tempArray1(I) = lstClients.SelectedItems(I).SubItems(1).Text
                    Catch

                    End Try
                Next
                Dim frm1 As New frmIgnoreList(SelectedGroup)
                frm1.AddComputers(tempArray1)
                frm1.Show()
            End If
        Catch

        End Try

    End Sub

    Private Sub mnuPassUtil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tools6.Click
        Dim fr As New frmVNCPass
        fr.Show()
    End Sub

    Private Sub mnuViewOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clients3_2.Click
        Dim i = RightTab.SelectedTabIndex
        Select Case i
            Case 0
                ' Same as mnuConnectVNC_Click but passes True, and again only tab 0 acts.
                ConnectToVNC(True)
                Try
                    lstClients.SelectedItems(0).SubItems(8).Text = Now.ToShortDateString & " " & Now.ToShortTimeString
                Catch

                End Try
            Case 1

            Case 2
        End Select
    End Sub


    Private Sub mnuRefreshDNS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Groups2.Click
        ' UpdateDNS runs on its own thread only when a group is selected; otherwise the click does
        ' nothing.
        If SelectedGroup <> "" Then
            Dim FL2 As New System.Threading.Thread(AddressOf Me.UpdateDNS)
            FL2.Start()
        End If

    End Sub
End Class
