' Handles the main form's commands for the selected computers. These include deploying to them,
' running saved custom commands through a generated batch file, opening VNC, RDP, SSH and snapshot
' sessions, exporting, and editing comments and group settings. Most handlers start from
' SelectedComputers or GetSelectedComputers and SelectedGroup, then hand the work to another form
' or helper. Several handlers restart CleanTempTimer, which delays its tick. RefreshCommentFromAD
' sets ShouldRefresh, and RefreshTimer_Elapsed later picks the flag up, reloads the list and
' clears it.
Imports ActiproSoftware
Imports ActiproSoftware.Products
Imports ActiproSoftware.Products.Terminal
Imports System.DirectoryServices
Imports System.IO
Imports System.Net
Imports System.Threading
Imports Actipro.TerminalControlCommandLibrary.VT
Imports selrolio.ImportScanner
Imports EldaRix.VNCScanSettings
Imports clsSelrolioNetworking
Imports Microsoft.Win32
Imports Microsoft.Win32.Registry
Imports Microsoft.VisualBasic.ControlChars
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Collects reachable addresses from the current selection and opens the deployment form with
    ''' them. If no profiles exist, it opens the profile selector instead.
    ''' </summary>
    Private Sub DeployToSelected()
        FlushDNS()

        ' Holds the names of the first root group's child nodes. If the tree has no root, the
        ' exception is swallowed and the list stays empty.
        Dim SubGroups As New ArrayList
        Try
            For Each tn As TreeNode In GroupsTree.Nodes(0).Nodes
                SubGroups.Add(tn.Text)
            Next
        Catch ex As Exception

        End Try

        ' Stopping before setting the interval resets the countdown, so the timer ticks 300000 ms
        ' (five minutes) after this call.
        CleanTempTimer.Stop()
        CleanTempTimer.Interval = 300000
        CleanTempTimer.Start()

        If ProfilesExist() Then
            ' A push file must be configured and present on disk before any computer is
            ' considered.
            If PushPath = "" Or IO.File.Exists(PushPath) = False Then
                MsgBox(GetLang("msg24"))

                Exit Sub
            End If


            Dim i As Integer
            Dim LS As New ArrayList
            LS = SelectedComputers(False)
            Dim Reach As New ArrayList
            Try
                For i = 0 To LS.Count
                    Dim TmpComputer As lComputer = LS(i)

                    Try
                        ' Computers that failed the ping are included only if the user answers Yes
                        ' to the prompt. Those that answered the ping are added without asking.
                        If Not TmpComputer.Pinged Then
                            If MsgBox(GetLang("msg18") & TmpComputer.Address & GetLang("msg25"), MsgBoxStyle.YesNo, GetLang("msg18")) = MsgBoxResult.Yes Then
                                Reach.Add(TmpComputer.Address)
                            End If
                        Else
                            Reach.Add(TmpComputer.Address)
                        End If
                    Catch ex As Exception

                    End Try
                Next
            Catch ex As Exception

            End Try
            ' The deploy form is shown without a modal wait. Its StatusText events are routed to
            ' DeployText.
            mf = New frmDeployVNC(Reach, "", SelectedGroup, SubGroups)
            AddHandler mf.StatusText, AddressOf DeployText
            mf.Show()
        Else
            MsgBox("You have not yet created any deployment profiles.  I will open the deployment profile editor for you so that you can create one.")
            Dim NewForm As New frmSelectProfile
            NewForm.Show()
        End If


    End Sub

    Private Sub cmbScripts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbScripts.SelectedIndexChanged

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
    End Sub

    Private Sub SplitContainer2_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles SplitContainer2.SplitterMoved
        If OutlookNavigator1.Maximalized Then

            Dim iWidth As Integer = SplitContainer2.Panel2.Width

        End If
    End Sub

    ''' <summary>
    ''' Saves a new command entered in the dialog, then reloads the command list so it shows up.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Dim Comm As New dlgNewCommand("", "", False, "")
        If Comm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim ccSet As New CustomCommands
            ccSet.AddCommand(Comm.CommandLine, Comm.CommandName, Comm.Subfolder, Comm.KeepOpen)
            FillCommands()
        End If
    End Sub

    ''' <summary>
    ''' Builds one batch file from the named custom command, with placeholders filled per selected
    ''' computer, then launches it once. Every selected computer gets a maintenance log entry, even
    ''' when no line was written for it.
    ''' </summary>
    Private Sub RunCustomCommand(ByVal CommandName As String)
        CleanTempTimer.Stop()
        CleanTempTimer.Interval = 300000
        CleanTempTimer.Start()

        Dim TmpComputer As lComputer
        Dim ls As New ArrayList
        Dim i As Integer = 0

        ls = SelectedComputers(False)

        ' All selected computers share one batch file in the program folder, new for each run. It is
        ' run once, after the loop.
        Dim ScriptPath As String = Application.StartupPath & "\" & "tmpcmd" & Guid.NewGuid().ToString("N") & ".cmd"
        ' The writer stays open across the loop. It is flushed and closed only after the cleanup
        ' lines are added, and before Shell runs the file.
        Dim tf As New System.IO.StreamWriter(ScriptPath)

        Dim KeepOpen As Boolean = False

        Dim RunTool As String

        Dim CMDSet As New CustomCommands


        For i = 0 To ls.Count - 1

            TmpComputer = ls(i)
            RunTool = ""

            ' A computer with neither a host name nor an IP address gets no batch line. It is
            ' still logged, with an empty command line.
            If TmpComputer.HostName <> "" Or TmpComputer.IPAddress <> "" Then

                Dim name As String = CommandName
                RunTool = CMDSet.GetSettingstr(name, "Command", "")


                Try
                    ' The stored text is converted to Boolean. Text such as "True" or "False"
                    ' converts, while anything else throws and leaves KeepOpen at its earlier
                    ' value. After the loop, the value read for the last computer decides how the
                    ' batch ends.
                    KeepOpen = CMDSet.GetSettingstr(name, "commandwindowopen", "False")
                Catch ex As Exception

                End Try

                Dim mac As String = "", iip As String = "", user As String = "", comp As String = "", comm As String = ""

                ' Details are read from the stored record by host name and group. If a lookup
                ' throws, the later fields stay "" and the matching placeholders become empty.
                Try
                    mac = gComputer.Mac(TmpComputer.HostName, SelectedGroup)
                    ' Dashes become colons, so 00-1A-2B turns into 00:1A:2B.
                    mac = Replace(mac, "-", ":")
                    iip = gComputer.IPAddress(TmpComputer.HostName, SelectedGroup)
                    user = Trim(gComputer.LastUser(TmpComputer.HostName, SelectedGroup))
                    comp = gComputer.Computer(TmpComputer.HostName, SelectedGroup)
                    comm = gComputer.Comments(TmpComputer.HostName, SelectedGroup)
                Catch ex As Exception

                End Try
                If RunTool <> "" Then


                    Dim hostArg As String = EscapeBatchArgument(TmpComputer.Address)
                    Dim compArg As String = EscapeBatchArgument(comp)
                    Dim macArg As String = EscapeBatchArgument(mac)
                    Dim userArg As String = EscapeBatchArgument(Trim(user))
                    Dim ipArg As String = EscapeBatchArgument(iip)
                    Dim commArg As String = EscapeBatchArgument(comm)

                    ' Replace defaults to a binary compare, so only the exact upper and lower case
                    ' forms are substituted. Mixed case such as %Host% is left in the line.
                    RunTool = Replace(RunTool, "%host%", hostArg)
                    RunTool = Replace(RunTool, "%HOST%", hostArg)
                    RunTool = Replace(RunTool, "%HOSTNAME%", compArg)
                    RunTool = Replace(RunTool, "%hostname%", compArg)
                    RunTool = Replace(RunTool, "%MAC%", macArg)
                    RunTool = Replace(RunTool, "%mac%", macArg)
                    RunTool = Replace(RunTool, "%USERNAME%", userArg)
                    RunTool = Replace(RunTool, "%username%", userArg)
                    RunTool = Replace(RunTool, "%IP%", ipArg)
                    RunTool = Replace(RunTool, "%ip%", ipArg)
                    RunTool = Replace(RunTool, "%COMMENT%", commArg)
                    RunTool = Replace(RunTool, "%comment%", commArg)

                    ' The program path is wrapped in quotes but not escaped. The groups path is
                    ' inserted as is, and %GROUP% receives the escaped name of the selected group.
                    RunTool = Replace(RunTool, "%PROGPATH%", Chr(34) & Application.StartupPath & Chr(34))
                    RunTool = Replace(RunTool, "%progpath%", Chr(34) & Application.StartupPath & Chr(34))
                    RunTool = Replace(RunTool, "%GROUPSPATH%", GroupsPath)
                    RunTool = Replace(RunTool, "%groupspath%", GroupsPath)
                    RunTool = Replace(RunTool, "%GROUP%", EscapeBatchArgument(SelectedGroup))
                    RunTool = Replace(RunTool, "%group%", EscapeBatchArgument(SelectedGroup))

                    ' Each computer adds one line, so a command is repeated once per selected
                    ' computer.
                    tf.WriteLine(RunTool)

                End If

            End If

            Dim CLogAct As New MaintenanceLogs(TmpComputer.HostName)
            CLogAct.AddLog(TmpComputer.HostName, "Custom Tool Usage Log", "Command Line: " & RunTool)

        Next
        ' Both branches make the batch delete itself. With KeepOpen the window pauses first.
        ' Otherwise it closes with exit. With nothing selected, the file holds only these cleanup
        ' lines.
        If KeepOpen Then
            tf.WriteLine("pause")
            tf.WriteLine("del " & Chr(34) & ScriptPath & Chr(34))
        Else
            tf.WriteLine("del " & Chr(34) & ScriptPath & Chr(34))
            tf.WriteLine("exit")
        End If
        tf.Flush()
        tf.Close()
        ' Wait is False, so the method returns right after starting the batch and does not wait
        ' for it to finish.
        Shell(ScriptPath, AppWinStyle.NormalFocus, False, -1)

    End Sub

    ''' <summary>
    ''' Makes a value safe to insert into a batch line. % is doubled, the metacharacters ^ &amp; |
    ''' &lt; &gt; ( ) and the double quote get a caret in front, and CR and LF become spaces. For
    ''' example, a&amp;b%c becomes a^&amp;b%%c. Null or empty input is returned unchanged.
    ''' </summary>
    Private Shared Function EscapeBatchArgument(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then Return value
        Dim sb As New System.Text.StringBuilder(value.Length)
        For Each ch As Char In value
            Select Case ch
                Case "%"c
                    sb.Append("%%")
                Case "^"c, "&"c, "|"c, "<"c, ">"c, "("c, ")"c, """"c
                    sb.Append("^"c).Append(ch)
                Case ControlChars.Cr, ControlChars.Lf
                    sb.Append(" "c)
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString()
    End Function

    Private Sub lnkEditCommands_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        CustomCommandsEditor = New frmAddCommand
        CustomCommandsEditor.Show()
    End Sub

    Private Sub lblEditScripts_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ScriptEditForm = New frmEditScripts
        ScriptEditForm.Show()
    End Sub

    ''' <summary>
    ''' Leaves 25 pixels on the right, so only a strip of the second panel stays visible.
    ''' </summary>
    Private Sub AccessNavigator1_Minimalize(sender As Object, e As EventArgs)
        Dim newWidth = SplitContainer2.Width
        SplitContainer2.SplitterDistance = newWidth - 25
    End Sub

    Private Sub AccessNavigator1_Restore(sender As Object, e As EventArgs)
        SplitContainer2.SplitterDistance = 200
    End Sub

    Private Sub lnkNewScript_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
    End Sub


    ''' <summary>
    ''' Acts only when the first right-hand tab is showing. After connecting, it stamps the first
    ''' selected row's column 8 with the current date and time.
    ''' </summary>
    Private Sub VNCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VNCToolStripMenuItem.Click
        Dim Pn = RightTab.SelectedTabIndex
        Select Case Pn

            Case 0 'ADList

                ConnectToVNC(False)

                Try
                    ' If nothing is selected or the row has fewer columns, the indexer throws and
                    ' the stamp is skipped.
                    lstClients.SelectedItems(0).SubItems(8).Text = Now.ToShortDateString & " " & Now.ToShortTimeString
                Catch ex As Exception

                End Try

        End Select


    End Sub

    ''' <summary>
    ''' Unlike the VNC menu item, this stamps the row no matter which right-hand tab is active.
    ''' </summary>
    Private Sub RDPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RDPToolStripMenuItem.Click
        ConnectToSelectedTS()
        Try
            lstClients.SelectedItems(0).SubItems(8).Text = Now.ToShortDateString & " " & Now.ToShortTimeString
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SSHToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSHToolStripMenuItem1.Click
        ConnectToSSH()
    End Sub

    Private Sub cmdVNC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVNC.Click
        ConnectToVNC(False)
        Try
            lstClients.SelectedItems(0).SubItems(8).Text = Now.ToShortDateString & " " & Now.ToShortTimeString
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdRDP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRDP.Click
        ConnectToSelectedTS()
        Try
            lstClients.SelectedItems(0).SubItems(8).Text = Now.ToShortDateString & " " & Now.ToShortTimeString
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdSSH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSSH.Click
        ConnectToSSH()
    End Sub

    ''' <summary>
    ''' Writes the selected computers of the current group to an XML file the user picks, then opens
    ''' Explorer on the folder that holds it. Cancelling the dialog writes nothing.
    ''' </summary>
    Private Sub ExportComputersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportComputersToolStripMenuItem.Click
        Dim Computers As New ArrayList
        Computers = SelectedComputers(False)

        Dim sf As New SaveFileDialog
        sf.Title = "Save your XML file"
        sf.Filter = "XML Files|*.xml"

        sf.FileName = SelectedGroup & " computer export.xml"

        If sf.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        Dim ec As New ExportComputers(Computers, SelectedGroup, sf.FileName)
        ec.WriteFile()

        System.Diagnostics.Process.Start("explorer.exe", "/e," & Chr(34) & Path.GetDirectoryName(sf.FileName) & Chr(34))

    End Sub

    ''' <summary>
    ''' Allows a drop only when the dragged data carries file paths.
    ''' </summary>
    Private Sub lstClients_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstClients.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'check to see if data being dragged in has the FileDrop format type
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None 'do not copy
        End If
    End Sub


    ''' <summary>
    ''' Shows each dropped path in its own message box. If the data holds no file list, the
    ''' exception is ignored.
    ''' </summary>
    Private Sub lstClients_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstClients.DragDrop
        Try
            Dim filepaths() As String = e.Data.GetData("FileDrop", False)
            Dim j As Integer
            For j = 0 To filepaths.Length - 1
                MsgBox(filepaths(j))
                'this loop will show you all files dragged 
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tbNewComputer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddNewComputer()
    End Sub

    ''' <summary>
    ''' Does nothing when no group is selected, because the properties form needs a group for the
    ''' new computer.
    ''' </summary>
    Private Sub AddNewComputer()
        If SelectedGroup <> "" Then
            ComputerPropertiesForm = New frmComputerProperties
            ComputerPropertiesForm.init("", SelectedGroup)
            ComputerPropertiesForm.Show()
        End If
    End Sub

    ''' <summary>
    ''' Re-enables the scan timer once the background scanner reports it is done.
    ''' </summary>
    Private Sub bgScanner_Finished() Handles bgScanner.Finished
        tmScan.Enabled = True
    End Sub

    Private Sub ImportOldCoonectionLogsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportOldCoonectionLogsToolStripMenuItem.Click
        Dim [OF] As New OpenFileDialog
        [OF].InitialDirectory = PS.SettingsRoot
        [OF].FileName = "connectionlogs.xml"
        [OF].Title = "Locate ConnectionLogs.xml File"
        [OF].Multiselect = False
        [OF].ShowDialog()

        ' The dialog result is not checked, so a cancel proceeds only if the preset file name
        ' exists relative to the current directory.
        If File.Exists([OF].FileName) Then
            Dim setPath As String = [OF].FileName

            Dim mySettings As New clsXML.Settings("connections", setPath)
            Dim ListOfTops As New ArrayList
            ListOfTops = mySettings.GetSectionNamesAL()

            If ListOfTops.Count > 0 Then
                For Each s As String In ListOfTops
                    If s <> "" Then
                    End If

                Next

            End If
        End If

    End Sub

    ''' <summary>
    ''' Both connection callbacks pass the address, group and start time to cLog.DisconnectAction,
    ''' which records the end of the session.
    ''' </summary>
    Private Sub TermTab_ConnectionUpdate(ByVal connected As Boolean, ByVal Address As String, ByVal Group As String, ByVal ConnectTime As String)
        cLog.DisconnectAction(Address, Group, ConnectTime)
    End Sub

    Private Sub ConnectStatus_ConnectionEvent(ByVal Computer As String, ByVal Group As String, ByVal ConnectionTime As String) Handles ConnectStatusOld.ConnectionEvent, ConnectStatus.ConnectionEvent
        cLog.DisconnectAction(Computer, Group, ConnectionTime)
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        CustomCommandsEditor = New frmAddCommand
        CustomCommandsEditor.Show()
    End Sub

    ''' <summary>
    ''' GetSelectedComputers returns an array. UBound gives its last index, and that index must be
    ''' above 0 before the connect-action form opens.
    ''' </summary>
    Private Sub DefaultConnectActiomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultConnectActiomToolStripMenuItem.Click
        Dim col() As String = GetSelectedComputers(False)
        Try
            If UBound(col) > 0 Then

                Dim tmpList As New ArrayList
                tmpList.AddRange(col)


                Dim conn As New frmConnectAction(tmpList, SelectedGroup)
                AddHandler conn.Completed, AddressOf ConnectActionDone
                conn.Show()

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reloads the list only if the finished form worked on the group that is still selected.
    ''' </summary>
    Private Sub ConnectActionDone(ByVal Group As String)
        If Group = SelectedGroup Then RefreshClients()
    End Sub

    Private Sub ImportCSV_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles ImportCSV.FormClosed
        FillScanNames()
    End Sub

    Private Sub tbRefreshGroups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRefreshGroups.Click
        FillScanNames()
        FillDomains()
    End Sub

    ''' <summary>
    ''' Passes the display text of each selected row to a new log entry form, which is kept above
    ''' other windows.
    ''' </summary>
    Private Sub QuickMaintenanceLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuickMaintenanceLogToolStripMenuItem.Click
        Dim LS As New ArrayList
        If lstClients.SelectedItems.Count > 0 Then
            For Each it As ListViewItem In lstClients.SelectedItems
                LS.Add(it.Text)
            Next
            Dim LF As New frmNewEntry(LS, SelectedGroup)

            LF.Show()
            LF.TopMost = True
        End If
    End Sub

    Private Sub AddNewDomainGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dc As New dlgNewADGroup
        dc.ShowDialog()
    End Sub

    Private Sub cmdRunCommand_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinkLabel3_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub RescanSelectedComputerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RescanSelectedComputerToolStripMenuItem.Click
        RescanSelectedComputers()

    End Sub


    ''' <summary>
    ''' Clears the DNS cache, then updates the selected computers' DNS data on a separate thread, so
    ''' the form stays responsive. It acts only on the first tab.
    ''' </summary>
    Private Sub Clients7_Click(sender As Object, e As EventArgs) Handles Clients7.Click
        Select Case RightTab.SelectedTabIndex

            Case 0 'ADList
                FlushDNS()
                Dim t As New Thread(AddressOf UpdateSelectedDNS)
                t.Start()

        End Select

    End Sub

    Private Sub RefreshCommentFromADToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RefreshCommentFromADToolStripMenuItem.Click
        ' Needs a default domain name. Without one, the user is asked to configure it.
        If PS.DefaultDomainName <> "" Then
            Dim ActiveDir As New clsActiveDirectory
            For Each it As ListViewItem In lstClients.SelectedItems

                Dim comp As String = ActiveDir.GetADDesc(it.Text, PS.DefaultDomainName)

                Dim ClientSets As New ClientSettings

                ' The directory description replaces the stored comment for each selected computer
                ' in the current group; a failed lookup ("") leaves the comment.
                If comp <> "" Then ClientSets.Comments(it.Text, SelectedGroup) = comp

            Next

            ' The list is not redrawn here. RefreshTimer_Elapsed sees the flag on its next tick
            ' and refreshes.
            ShouldRefresh = True

        Else
            MsgBox("Please go into the main program settings and configure your Active Directory and Identy settings for this feature to work")
        End If

    End Sub


    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        RefreshClients()
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Runs the remote command prompt on its own named thread after making sure a service account
    ''' is set.
    ''' </summary>
    Private Sub cmdTelnet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTelnet.Click
        CheckForServiceAccount()

        Dim newThread As New Thread(AddressOf RemoteScriptThread)
        newThread.Name = "SelrolioRemoteCommandPrompt"
        newThread.Start()
    End Sub

    ''' <summary>
    ''' Flips the menu check and saves the new state as the text "True" or "False" for the group
    ''' named by the selected tree node.
    ''' </summary>
    Private Sub mnuUseActiveDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUseActiveDirectory.Click
        If mnuUseActiveDirectory.Checked = True Then
            mnuUseActiveDirectory.Checked = False
            GroupSettings.IsActiveDirectory(GroupsTree.SelectedNode.Text) = "False"
        Else
            mnuUseActiveDirectory.Checked = True
            GroupSettings.IsActiveDirectory(GroupsTree.SelectedNode.Text) = "True"
        End If

    End Sub

    ''' <summary>
    ''' Recaptures the terminal control on every tab change. The status bar is shown only while the
    ''' tab titled Managed List is active.
    ''' </summary>
    Private Sub RightTab_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RightTab.SelectedTabChanged
        CaptureTermControl()
        If RightTab.SelectedTab.Text <> "Managed List" Then
            StatusBar.Visible = False
        Else
            StatusBar.Visible = True
        End If
    End Sub

    Private Sub TermTab_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles TermTab.Disposed

    End Sub

    ''' <summary>
    ''' Opens one snapshot window per non-empty name. Any exception stops the loop silently, so
    ''' windows opened before it stay open.
    ''' </summary>
    Private Sub cmdSnapshot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSnapshot.Click
        CheckForServiceAccount()

        Try
            Dim Group As String = SelectedGroup
            Dim col() As String = GetSelectedComputers(True)
            Dim i As Integer
            For i = 0 To UBound(col)
                If col(i) <> "" Then
                    Dim pb As New frmSnapShot(col(i), Group)
                    pb.Show()
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ActiveDirectoryPickerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActiveDirectoryPickerToolStripMenuItem.Click
        AddFromAD()
    End Sub

    ''' <summary>
    ''' Clears the flag only after the refresh completes, so a refresh requested during it is lost.
    ''' The flag is also read and written on the timer's thread.
    ''' </summary>
    Private Sub RefreshTimer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles RefreshTimer.Elapsed
        If ShouldRefresh Then
            RefreshClients()
            ShouldRefresh = False
        End If
    End Sub


    Private Sub AddManuallyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddManuallyToolStripMenuItem.Click
        AddNewComputer()
    End Sub

    Private Sub ActiveDirectoryPickerToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActiveDirectoryPickerToolStripMenuItem1.Click
        DW("Launching AD Picker")
        AddFromAD()
    End Sub

End Class
