' Click and timer handlers for the main form's task panel, menus and toolbar buttons. Most of them
' read the current group (SelectedGroup) and the selected rows of lstClients or
' GetSelectedComputers, then pass the work to a child form, a background thread, an external
' process or another frmMain routine. Many remote-management actions first call
' CheckForServiceAccount, which may open the options form and pump messages until it is hidden, so
' the action continues only after that prompt is dealt with. AddFromAD is the one long routine: it
' shows an Active Directory computer picker, resolves each chosen computer's address and
' description, and stores them in the client settings under the selected group. The two timers,
' DNSTimer and thServiceAccount, stop themselves on entry, and only DNSTimer is restarted here.
Imports System.Drawing.Printing
Imports System
Imports IPAddressControlLib
Imports Microsoft.Win32
Imports clsSelrolioNetworking
Imports Microsoft.VisualBasic
Imports PureComponents.ActionSet.Navigators
Imports PureComponents.ActionSet
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports System.IO
Imports System.Net
Imports System.ServiceProcess
Imports System.Diagnostics
Imports System.Threading
Imports System.ServiceProcess.ServiceController
Imports selrolio.SelectAdContainerDialog
Imports ListViewEx


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any exception from building or showing the picker sets Retry back to True, so the dialog is
    ''' attempted again. A normal pass, whether the user clicks OK or cancels, sets Retry to False
    ''' and ends the loop. A failure while importing one selected computer is logged and that
    ''' computer is skipped; it does not cause a retry.
    ''' </summary>
    Private Sub AddFromAD()
        Dim Retry As Boolean = True
        Dim RetryCount As Integer = 0

        Try

            ' RetryCount rises on every pass, so the picker is attempted at most 30 times. For
            ' example, three throwing attempts followed by a cancel end the loop after four
            ' passes, with RetryCount at 4.
            Do While (Retry = True And RetryCount < 30)

                Try
                    DW("Err: " & Retry.ToString & " Count: " & RetryCount.ToString)

                    Dim dsopd As New Tulpep.ActiveDirectoryObjectPicker.DirectoryObjectPickerDialog
                    dsopd.DefaultLocations = Tulpep.ActiveDirectoryObjectPicker.Locations.JoinedDomain
                    dsopd.AllowedObjectTypes = Tulpep.ActiveDirectoryObjectPicker.ObjectTypes.Computers
                    dsopd.DefaultObjectTypes = Tulpep.ActiveDirectoryObjectPicker.ObjectTypes.Computers
                    dsopd.MultiSelect = True

                    DW("Showing Dialog ...")
                    If dsopd.ShowDialog = Windows.Forms.DialogResult.OK Then
                        DW("OK Clicked")


                        ' One settings object serves every selected computer. Each value is keyed
                        ' by the computer name together with SelectedGroup.
                        Dim cln As New EldaRix.VNCScanSettings.ClientSettings
                        For Each result As Tulpep.ActiveDirectoryObjectPicker.DirectoryObject In dsopd.SelectedObjects
                            Try

                                ' With no group selected, every picked computer is skipped without
                                ' a message, and the wait cursor is never set.
                                If Not SelectedGroup = "" Then

                                    Me.Cursor = Cursors.WaitCursor

                                    Dim sName As String = result.Name
                                    Dns.GetHostName()

                                    ' Each lookup step swallows its own failure. If the name does
                                    ' not resolve, thishostentry stays Nothing, reading
                                    ' AddressList throws and is caught, and sIPAddress remains "".
                                    ' The computer is still stored, with an empty address.
                                    Dim thishostentry As System.Net.IPHostEntry = Nothing
                                    Try
                                        thishostentry = System.Net.Dns.GetHostByName(sName)
                                    Catch ex As Exception

                                    End Try


                                    Dim thIP As System.Net.IPAddress() = Nothing
                                    Try
                                        thIP = thishostentry.AddressList
                                    Catch ex As Exception

                                    End Try


                                    Dim sIPAddress As String = ""
                                    Try
                                        ' Only the first address is kept; a host that resolves to
                                        ' two addresses stores just the first one in the list.
                                        sIPAddress = thIP(0).ToString
                                    Catch ex As Exception

                                    End Try

                                    Dim thDesc As String = ""
                                    Try

                                        ' The search is rooted at the picked object's own
                                        ' directory path, and the filter demands that both
                                        ' objectClass and objectCategory be computer.
                                        Using oRoot As New DirectoryServices.DirectoryEntry(result.Path), oSearcher As New DirectoryServices.DirectorySearcher
                                        oSearcher.SearchRoot = oRoot
                                        oSearcher.Filter = "(&(objectClass=computer)(objectCategory=computer))"
                                        oSearcher.SearchScope = DirectoryServices.SearchScope.Subtree
                                        oSearcher.PageSize = 100000
                                        oSearcher.SizeLimit = 100000
                                        oSearcher.PropertiesToLoad.Add("Name")
                                        oSearcher.PropertiesToLoad.Add("description")


                                        oSearcher.Sort.PropertyName = "Name"
                                        Try
                                            Using oResults As DirectoryServices.SearchResultCollection = oSearcher.FindAll
                                            For Each oResult As DirectoryServices.SearchResult In oResults
                                                ' thDesc is overwritten for each result, so the last
                                                ' result wins. A result without a description makes
                                                ' Item(0) throw; the catch ends the loop and thDesc
                                                ' keeps whatever value it already held, "" if none.
                                                thDesc = oResult.Properties("description").Item(0).ToString

                                            Next
                                            End Using
                                        Catch ex As Exception

                                        End Try
                                        End Using


                                    Catch ex As Exception

                                    End Try


                                    ' Computer, IPAddress and Comments are written as indexed
                                    ' properties keyed by name and group. A blank name skips all
                                    ' three writes.
                                    If Not sName = "" Then
                                        cln.Computer(sName, SelectedGroup) = sName
                                        cln.IPAddress(sName, SelectedGroup) = sIPAddress
                                        cln.Comments(sName, SelectedGroup) = thDesc
                                    End If

                                End If

                            Catch ex As Exception
                                DW("Error importing computer: " & ex.ToString)
                            End Try
                        Next


                        ' ShouldRefresh is set after any OK, even when every selection was
                        ' skipped. The cursor is restored here because per-computer errors are
                        ' caught inside the loop and never bypass this line.
                        ShouldRefresh = True
                        Me.Cursor = Cursors.Default

                    End If


                    Retry = False

                Catch ex As Exception
                    DW("Error 3320 launching the AD Picker: " & ex.ToString)
                    Retry = True
                End Try

                RetryCount += 1
            Loop

        Catch ex As Exception
            DW("Error launching AP Picker: " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Serves both the menu item and Groups13_2. Nothing happens unless GroupSelected returns True.
    ''' The import form receives the group name and replaces any earlier ImportAD reference.
    ''' </summary>
    Private Sub ActiveDirectorySearrchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActiveDirectorySearrchToolStripMenuItem.Click, Groups13_2.Click
        If GroupSelected() = False Then
            Exit Sub
        End If
        ImportAD = New EldaRix.frmImportAD(SelectedGroup)
        ImportAD.Show()

    End Sub

    ''' <summary>
    ''' Relays each status message raised by mf to DeployText.
    ''' </summary>
    Private Sub mf_StatusText(ByVal Text As String) Handles mf.StatusText
        DeployText(Text)
    End Sub

    Private Sub ManualEntryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualEntryToolStripMenuItem.Click, NewToolStripMenuItem1.Click
        AddNewComputer()
    End Sub

    Private Sub ActiveDirectoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActiveDirectoryToolStripMenuItem.Click
        AddFromAD()
    End Sub

    Private Sub cmdNewManagedGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewManagedGroup.Click
        GroupPropertiesForm = New frmGroupProperties
        GroupPropertiesForm.Show()
    End Sub

    ''' <summary>
    ''' Unlike the manual-entry menu handler, this button requires a selected group before calling
    ''' AddNewComputer.
    ''' </summary>
    Private Sub cmdNewComputer1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewComputer1.Click
        If SelectedGroup = "" Then Exit Sub
        AddNewComputer()
    End Sub

    Private Sub cmdNewComputer2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewComputer2.Click
        ' AddFromAD handles a missing group itself by skipping every picked computer.
        AddFromAD()
    End Sub

    ''' <summary>
    ''' One snapshot window opens for each non-empty entry. The group is read once into selgroup, so
    ''' every window gets the same group even if the selection changes while they open.
    ''' </summary>
    Private Sub cmdSnapImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSnapImage.Click
        CheckForServiceAccount()
        Dim selgroup As String = SelectedGroup
        Dim sComputers() As String = GetSelectedComputers(True)
        Dim i As Integer

        For i = 0 To UBound(sComputers)
            If Not sComputers(i) = "" Then
                Dim f As New EldaRix.frmSnapShot(sComputers(i), selgroup)
                f.Show()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens a separate hosts-file editor for each selected computer that answers sPing;
    ''' unreachable computers are skipped without notice. Any exception ends the loop, and the catch
    ''' hides it.
    ''' </summary>
    Private Sub ButtonItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem2.Click
        CheckForServiceAccount()

        Dim sComputers() As String
        sComputers = GetSelectedComputers(True)
        Dim sClientSel As String

        Try
            If sComputers.Length > 0 Then

                Dim x As Integer

                For x = 0 To UBound(sComputers)
                    If Not sComputers(x) = "" Then
                        sClientSel = sComputers(x)
                        If sPing(sComputers(x)) Then

                            Dim sf As New EldaRix.frmHostFileEditor
                            sf.OpenFile(sComputers(x))
                            sf.Show()
                        End If
                    End If

                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only the first selected row is used. Its column 1 supplies the address to ping, and the row
    ''' text supplies the display name. The window is shown before Start is called.
    ''' </summary>
    Private Sub cmdPingComputer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPingComputer.Click
        If lstClients.SelectedItems.Count > 0 Then
            Try

                Dim sAddress As String

                sAddress = lstClients.SelectedItems(0).SubItems(1).Text
                Pinger = New frmPing(sAddress, lstClients.SelectedItems(0).Text, SelectedGroup)
                Pinger.Show()
                Pinger.Start()
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Both checks must pass. GroupSelected may have its own conditions, and the empty-name test
    ''' guards StartScan from running with no group.
    ''' </summary>
    Private Sub cmdScanGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdScanGroup.Click
        If GroupSelected() = False Then Exit Sub
        If SelectedGroup = "" Then Exit Sub
        StartScan(True, SelectedGroup)
    End Sub

    Private Sub cmdDefaultConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultConnect.Click
        If lstClients.SelectedItems.Count > 0 Then
            Connect(lstClients.SelectedItems(0).Text, SelectedGroup)
        End If
    End Sub

    ''' <summary>
    ''' After the connection is started, column 8 of the first selected row is stamped with the
    ''' current short date and time. With no selection the index throws, and the exception is
    ''' ignored.
    ''' </summary>
    Private Sub cmdConnectRDP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConnectRDP.Click
        ConnectToSelectedTS()
        Try
            lstClients.SelectedItems(0).SubItems(8).Text = Now().ToShortDateString & " " & Now().ToShortTimeString
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Stopping and restarting CleanTempTimer with 300000 ms resets its countdown to five minutes
    ''' on each execution.
    ''' </summary>
    Private Sub cmdExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExecute.Click
        CheckForServiceAccount()

        CleanTempTimer.Stop()
        CleanTempTimer.Interval = 300000
        CleanTempTimer.Start()

        ExecScript1()
    End Sub


    ''' <summary>
    ''' The thread is started without an argument, so the chosen script's name is carried only as
    ''' the thread's Name. Nothing starts unless both a script and at least one client row are
    ''' selected.
    ''' </summary>
    Private Sub ExecScript1()

        Try
            If cmbScripts.Text <> "" And lstClients.SelectedItems.Count > 0 Then
                Dim myThread As New Thread(AddressOf RemoteScriptThread)
                myThread.Name = cmbScripts.Text
                myThread.Start()
            End If
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Pairs each selected computer's address with SelectedGroup in a ComputerNames list, then
    ''' hands the list and the script name to a frmExecuteScript window.
    ''' </summary>
    Private Sub ExecScript2()
        Try
            If cmbScripts.Text <> "" And lstClients.SelectedItems.Count > 0 Then

                Dim cn As New List(Of frmExecuteScript.ComputerNames)

                For Each sComp As lComputer In SelectedComputers(False)
                    Dim thn As String = sComp.Address

                    Dim cached As New frmExecuteScript.ComputerNames
                    cached.ComputerName = thn
                    cached.GroupName = SelectedGroup
                    cn.Add(cached)
                Next

                Dim ver As New frmExecuteScript(cn, cmbScripts.Text)
                ver.Show()

            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Requires command text and at least one selected row; RunCustomCommand2 receives only the
    ''' command text.
    ''' </summary>
    Private Sub cmdExecuteCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExecuteCommand.Click
        If cmbCommands.Text <> "" And lstClients.SelectedItems.Count > 0 Then
            RunCustomCommand2(cmbCommands.Text)
        End If
    End Sub

    Private Sub cmdEditScripts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditScripts.Click
        ScriptEditForm = New frmEditScripts
        ScriptEditForm.Show()
    End Sub

    Private Sub cmdEditCustomCommands_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditCustomCommands.Click
        CustomCommandsEditor = New frmAddCommand
        CustomCommandsEditor.Show()
    End Sub

    Private Sub ToolBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBox.Click

    End Sub

    Private Sub OutlookNavigator1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutlookNavigator1.Click

    End Sub

    ''' <summary>
    ''' The splitter keeps the navigator at a fixed width measured from the right edge: 30 px when
    ''' it is collapsed, 200 px otherwise. For example, with SplitContainer2 1000 px wide, the
    ''' distance becomes 970 or 800.
    ''' </summary>
    Private Sub OutlookNavigator1_Minimalize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutlookNavigator1.Minimalize
        Try
            If OutlookNavigator1.Maximalized = False Then
                SplitContainer2.SplitterDistance = SplitContainer2.Width - 30
            Else
                SplitContainer2.SplitterDistance = SplitContainer2.Width - 200
                OutlookNavigator1.Width = 200
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Applies the same splitter rule as the Minimalize handler whenever the bar's size changes, so
    ''' the layout follows the bar's collapsed or expanded state.
    ''' </summary>
    Private Sub OutlookNavigator1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OutlookNavigator1.SizeChanged
        Try
            If OutlookNavigator1.Maximalized = False Then
                SplitContainer2.SplitterDistance = SplitContainer2.Width - 30
            Else
                SplitContainer2.SplitterDistance = SplitContainer2.Width - 200
                ' Docked to fill Panel2, the bar already takes Panel2's width; setting it as well makes the
                ' layout and this handler resize it in turn without end (under Mono).
                If OutlookNavigator1.Dock <> DockStyle.Fill Then OutlookNavigator1.Width = 200

            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdDeployEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeployEditor.Click
        Dim frm As New frmSelectProfile
        frm.Show()
    End Sub

    Private Sub cmdDeployVNC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeployVNC.Click
        DeployToSelected()
    End Sub

    Private Sub cmdRemoveVNC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveVNC.Click
        RemoveVNCFromSelected()
    End Sub

    ''' <summary>
    ''' Only sComputers(0) reaches frmEnableRDP, even when several rows are selected and confirmed.
    ''' An empty result makes the index throw, and the catch hides it.
    ''' </summary>
    Private Sub cmdEnableRDP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnableRDP.Click
        CheckForServiceAccount()

        Dim sComputers() As String
        sComputers = GetSelectedComputers(True)
        Try

            If Not sComputers(0) = "" Then
                If MsgBox("Are you sure that you would like to enable RDP on the selected computer(S)?", MsgBoxStyle.YesNo, "Remotely Enable RDP?") = vbYes Then
                    Dim f As New EldaRix.frmEnableRDP(sComputers(0))
                    f.Show()
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the RDP handler: after connecting, it stamps column 8 of the first selected row with
    ''' the current date and time, and ignores failures.
    ''' </summary>
    Private Sub cmdConnectVNC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConnectVNC.Click
        ConnectToVNC(False)
        Try
            lstClients.SelectedItems(0).SubItems(8).Text = Now().ToShortDateString & " " & Now().ToShortTimeString
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdConnectSSH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConnectSSH.Click
        ConnectToSSH()

    End Sub

    ''' <summary>
    ''' Runs the same RemoteScriptThread as script execution, but with a fixed thread Name in place
    ''' of a script name. This handler does not check for a selection.
    ''' </summary>
    Private Sub cmdRemoteCommandPrompt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoteCommandPrompt.Click
        CheckForServiceAccount()

        Dim myThread As New Thread(AddressOf RemoteScriptThread)
        myThread.Name = "SelrolioRemoteCommandPrompt"
        myThread.Start()

    End Sub

    ''' <summary>
    ''' Address is set from the first selected computer when there is one. Otherwise the failure is
    ''' ignored and the form is still shown, with Address left unset.
    ''' </summary>
    Private Sub cmdEditStartupItemps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditStartupItemps.Click
        CheckForServiceAccount()
        Dim f As New EldaRix.frmRemoteStartups
        Dim sComputers() As String
        sComputers = GetSelectedComputers(True)

        Try

            f.Address = sComputers(0)

        Catch ex As Exception

        End Try

        f.Show()
        f.Refresh()
    End Sub

    ''' <summary>
    ''' Builds one Computer Management command line for each reachable computer, for example
    ''' "&lt;SystemDirectory&gt;\compmgmt.msc /s /computer=PC01". The command runs only if the
    ''' snap-in file exists locally. Disposing the Process object right after Start frees only the
    ''' local handle; the launched mmc keeps running.
    ''' </summary>
    Private Sub cmdMMC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMMC.Click
        Dim sClientSel As String
        Dim sComputers() As String
        sComputers = GetSelectedComputers(True)

        Try
            If sComputers.Length > 0 Then

                Dim x As Integer

                For x = 0 To UBound(sComputers)
                    If Not sComputers(x) = "" Then
                        sClientSel = sComputers(x)
                        If sPing(sClientSel) = True Then

                            If File.Exists(Environment.SystemDirectory & "\compmgmt.msc") Then
                                DW("mmc.exe " & Environment.SystemDirectory & "\compmgmt.msc" & " /s /computer=" & sClientSel)
                                Dim computerManagement As New Process
                                Dim p As ProcessStartInfo = New ProcessStartInfo("mmc.exe", Environment.SystemDirectory & "\compmgmt.msc" & " /s /computer=" & sClientSel)
                                p.UseShellExecute = True
                                p.WindowStyle = ProcessWindowStyle.Normal
                                p.WorkingDirectory = Environment.SystemDirectory.ToString
                                computerManagement.StartInfo = p
                                computerManagement.Start()
                                computerManagement.Dispose()


                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' If there is no first element, sclientsel stays Nothing. A VB string comparison treats
    ''' Nothing as equal to "", so the check below fails and no process window opens.
    ''' </summary>
    Private Sub cmdStartupItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStartupItems.Click
        CheckForServiceAccount()
        Dim sComputers() As String
        Dim sclientsel As String

        Try
            sComputers = GetSelectedComputers(True)
            Try
                sclientsel = sComputers(0)
            Catch ex As Exception
                'connect to group or not connected to a single computer so use preferences
            End Try

        Catch ex As Exception
            ex.ToString()
            Exit Sub
        End Try

        If sclientsel <> "" Then
            Try

                Dim f As New EldaRix.frmProcesses
                f.OpenComputer(sclientsel, SelectedGroup)
                f.Show()


            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' If() substitutes an empty array when GetSelectedComputers returns Nothing, so the reboot
    ''' wizard always receives an ArrayList, possibly an empty one.
    ''' </summary>
    Private Sub cmdReboot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReboot.Click
        Dim rComputers() As String = GetSelectedComputers(False)
        Dim rBootArray As New ArrayList(If(rComputers, New String() {}))
        RebootForm = New frmRebootWizard(rBootArray, SelectedGroup)
        RebootForm.Show()
    End Sub

    ''' <summary>
    ''' Acts only when the first tab of RightTab is showing. The local DNS cache is flushed
    ''' synchronously, and UpdateSelectedDNS then runs on a separate thread.
    ''' </summary>
    Private Sub cmdUpdateDNS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdateDNS.Click
        If RightTab.SelectedTabIndex = 0 Then
            FlushDNS()
            Dim dnsThread As New Thread(AddressOf UpdateSelectedDNS)
            dnsThread.Start()
        End If
    End Sub
    ''' <summary>
    ''' Queries only the first selected computer and shows its OS name and version together in a
    ''' message box.
    ''' </summary>
    Private Sub GetVerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetVerToolStripMenuItem.Click
        Dim rComputers() As String = GetSelectedComputers(True)
        Dim strInfo As New clsNewRemoteInfo
        Dim ver As clsNewRemoteInfo.HostDetails = strInfo.GetInfo(rComputers(0))
        MsgBox(ver.OSName & " " & ver.OSVersion)

    End Sub

    ''' <summary>
    ''' The timer is stopped while the groups are processed, so ticks cannot overlap. Each group is
    ''' followed by a 10 s sleep, so six groups delay the restart by at least 60 s. When
    ''' DisableDNSCheck is set, the timer is disabled and not restarted.
    ''' </summary>
    Private Sub DNSTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles DNSTimer.Elapsed
        DNSTimer.Stop()
        If PS.DisableDNSCheck = True Then
            DNSTimer.Enabled = False
        Else

            Dim myGroups As New ArrayList
            myGroups = PS.GetGroupsSimpleAL
            For Each sgroup As String In myGroups
                UpdateDNS(sgroup)
                System.Threading.Thread.Sleep(10000)
            Next
            DNSTimer.Start()
        End If

    End Sub


    Private Sub IPNetworkScanToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IPNetworkScanToolStripMenuItem.Click
        If GroupSelected() = False Then Exit Sub
        If SelectedGroup = "" Then Exit Sub
        StartScan(True, SelectedGroup)
    End Sub

    Private Sub cmdRescanGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRescanGroup.Click
        CheckForServiceAccount()
        If GroupSelected() = False Then Exit Sub
        If SelectedGroup = "" Then Exit Sub
        StartScan(True, SelectedGroup)
    End Sub

    ''' <summary>
    ''' Opens a PowerShell remote session to the first selected computer; -NoExit keeps the window
    ''' open. Single quotes in the address are doubled so it stays one quoted literal, for example
    ''' o'hare becomes 'o''hare'.
    ''' </summary>
    Private Sub cmdPowerShell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPowerShell.Click
        If lstClients.SelectedItems.Count > 0 Then
            Dim cn As New ArrayList()
            Dim Computer As lComputer = CType(SelectedComputers(False).Item(0), lComputer)


            Dim proc1 As New Diagnostics.Process
            Dim f As New ProcessStartInfo("powershell.exe")
            f.Arguments = "-NoExit -Command enter-pssession '" & Replace(Computer.Address, "'", "''") & "'"
            proc1.Start(f)
        End If


    End Sub

    Private Sub chdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        Export2csv()
    End Sub

    Private Sub EditHostsFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditHostsFileToolStripMenuItem.Click
        CheckForServiceAccount()
        Dim sComputers() As String
        Dim sClientSel As String
        sComputers = GetSelectedComputers(True)

        Try
            If sComputers.Length > 0 Then

                Dim x As Integer

                For x = 0 To UBound(sComputers)
                    If Not sComputers(x) = "" Then
                        sClientSel = sComputers(x)
                        If sPing(sClientSel) = True Then

                            Dim sf As New EldaRix.frmHostFileEditor
                            sf.OpenFile(sClientSel)
                            sf.Show()
                        End If
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub EncryptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EncryptToolStripMenuItem.Click
        Dim Encrypt As New EldaRix.frmencrypt
        Encrypt.Show()
    End Sub

    ''' <summary>
    ''' Expects putty.exe in the application's startup folder. If it cannot be launched, the
    ''' exception is swallowed and nothing is shown.
    ''' </summary>
    Private Sub cmdPutty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPutty.Click


        Dim sPath As String

        sPath = Application.StartupPath & "\putty.exe"

        Try
            Shell(sPath, AppWinStyle.NormalFocus)
        Catch ex As Exception
            Exit Sub

        End Try

    End Sub

    ''' <summary>
    ''' The runas verb asks Windows to start the command prompt elevated, which brings up the UAC
    ''' consent prompt.
    ''' </summary>
    Private Sub cmdCmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCmd.Click
        Dim si As New ProcessStartInfo("cmd.exe")
        si.Verb = "runas"
        Process.Start(si)
    End Sub

    ''' <summary>
    ''' Pressing Enter refills the client list with the current sort and group, filtered by the
    ''' typed text.
    ''' </summary>
    Private Sub txtFilter_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFilter.KeyDown
        If e.KeyCode = Keys.Enter Then
            FillClientList(CurrentSort, SelectedGroup, txtFilter.Text)
        End If
    End Sub
    ''' <summary>
    ''' Performs the same refill as pressing Enter in txtFilter.
    ''' </summary>
    Private Sub cmffilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FillClientList(CurrentSort, SelectedGroup, txtFilter.Text)
    End Sub

    ''' <summary>
    ''' Clearing the text first means the refill passes an empty filter and shows the whole group.
    ''' </summary>
    Private Sub cmdClearFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearFilter.Click
        txtFilter.Text = ""
        Try
            FillClientList(CurrentSort, SelectedGroup, txtFilter.Text)
        Catch ex As Exception

        End Try


    End Sub

    Private Sub cmdBrowser80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowser80.Click
        Try
            Dim sClients() As String = GetSelectedComputers(False)
            Process.Start("http://" & sClients(0))

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Serves both the button and Clients3_8. The https address is logged before it is opened.
    ''' </summary>
    Private Sub cmdBrowserSSL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowserSSL.Click, Clients3_8.Click
        Try
            Dim sClients() As String = GetSelectedComputers(False)
            DW("Opening https://" & sClients(0))
            Process.Start("https://" & sClients(0))

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Starts one Event Viewer for each non-empty selected entry, passing the computer name as its
    ''' argument.
    ''' </summary>
    Private Sub mnuEventLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEventLog.Click
        CheckForServiceAccount()
        Try
            Dim sComputers() As String = GetSelectedComputers(False)
            For Each s As String In sComputers
                If Not s = "" Then
                    Process.Start("eventvwr.exe", s)
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Acts once: the timer stops itself before the check and is not restarted here.
    ''' </summary>
    Private Sub thServiceAccount_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles thServiceAccount.Elapsed
        thServiceAccount.Stop()
        CheckserviceAccount()

    End Sub

    ''' <summary>
    ''' Prompts only when the prompt has not been disabled and either the user name or the password
    ''' is blank. Choosing Yes shows the options form on the service-account page, then loops on
    ''' DoEvents until the form is hidden, which keeps the UI alive while blocking the caller.
    ''' Choosing No offers to set DisableServiceAccountPrompt for good. In every case the caller
    ''' continues afterwards, whether or not an account was configured.
    ''' </summary>
    Private Sub CheckForServiceAccount()
        If PS.DisableServiceAccountPrompt = False Then
            If PS.WindowsUserName = "" Or PS.WindowsPassword = "" Then
                If MsgBox("The function that you are attempting to use requires that you configure a default service account in the main program preferences." & vbCrLf & vbCrLf & _
                    "This service account should have Administrator level access to the remote computers." & vbCrLf & vbCrLf & _
                    "You can also override the default service account in the group or computer properties." & vbCrLf & vbCrLf & _
                    "Would you like to configure one now?", MsgBoxStyle.YesNo, "Service Account Required") = vbYes Then
                    MyProperties = New frmOptions
                    MyProperties.Show()
                    MyProperties.ShowServiceAccount()
                    Do While MyProperties.Visible = True
                        Application.DoEvents()
                    Loop

                Else
                    If MsgBox("Would you like to turn off this notification?  Be aware that operating without a default service account could make things unstable.", MsgBoxStyle.YesNo, "Disable Prompt?") = MsgBoxResult.Yes Then
                        PS.DisableServiceAccountPrompt = True
                    End If

                End If

            End If
        End If

    End Sub
End Class
