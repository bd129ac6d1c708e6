' Runs the main form's menu, toolbar and tray actions: it opens option, property, rename, import
' and editor windows, starts group scans, and lists a domain's computers in the client list using
' a background worker. Domain listing shares state through EnumeratingDomain. GetComputers sets it
' before starting the worker, FoundOne drops results while it is empty, the domain menu swaps its
' start and stop items on it, and the stop handler clears it and cancels. Child windows report
' back by setting ShouldRefresh when they close or refresh. The client list's column layout is
' saved to and restored from a binary-serialized file beside the executable.
Imports System.Threading
Imports System.IO
Imports System.Security.Cryptography
Imports System.Runtime.Serialization.Formatters.Binary
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' VisibleChanged fires on both show and hide, so the nested checks act only when a form that
    ''' was not cancelled is hidden. A change of locations ends the process with End. Otherwise the
    ''' settings are flushed and the timer restarts with the new interval; Stop runs first, so an
    ''' exception while setting the interval is ignored and leaves the timer stopped.
    ''' </summary>
    Private Sub MyProperties_close(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyProperties.VisibleChanged
        If MyProperties.FormCancelled = False Then
            If MyProperties.Visible = False Then
                If MyProperties.LocationsChanged = True Then
                    MsgBox("You have made a change that requires you to close VNCScan and then start it up again.")
                    End
                End If
                PS.Flush()
                'Refresh the program settings.  You've already said your piece in the properties form
                Try
                    tmScan.Stop()
                    tmScan.Interval = PS.BackgroundInterval
                    tmScan.Start()
                Catch ex As Exception

                End Try

            End If
        End If
    End Sub
    ''' <summary>
    ''' A new options form is created on every click and stored in MyProperties, so the
    ''' VisibleChanged handler above follows the newest instance; the form is shown non-modally.
    ''' </summary>
    Private Sub tbPreferences_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPreferences.Click, Tools9.Click, Task2.Click

        MyProperties = New frmOptions
        MyProperties.Show()
    End Sub
    ''' <summary>
    ''' A scan starts only when GroupSelected passes and the group name is non-empty, the same test
    ''' Groups1_Click uses.
    ''' </summary>
    Private Sub tbScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If GroupSelected() Then
            If SelectedGroup = "" Then
                'No scan
            Else
                StartScan(True, SelectedGroup)
            End If
        End If
    End Sub

    ''' <summary>
    ''' RunWorkerCompleted is raised whether the startup work finished normally, failed or was
    ''' cancelled, so AllSetUp becomes True in every case.
    ''' </summary>
    Private Sub StartupThread_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles StartupThread.RunWorkerCompleted
        AllSetUp = True
    End Sub

    Private Sub GetComputersToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Domain1.Click
        'If no groups populated, stop
        Dim SelectedDomain As String
        If Not DomainSelected() Then
            Return
        End If

        ' With no node selected, reading SelectedNode.Text throws and the catch leaves
        ' SelectedDomain as Nothing; in VB, Nothing = "" is True, so the Return below also covers
        ' that case.
        Try
            SelectedDomain = GroupsTree.SelectedNode.Text
        Catch ex As Exception

        End Try
        If SelectedDomain = "" Then Return


        Try

            'Enum the entries

            lstClients.UseWaitCursor = True
            lstClients.Items.Clear()


            ' EnumeratingDomain is set before the worker starts, so FoundOne accepts results and
            ' the domain menu offers the stop item instead of the start item.
            EnumeratingDomain = SelectedDomain
            DomainEnum = New System.ComponentModel.BackgroundWorker
            DomainEnum.WorkerSupportsCancellation = True
            Me.sp1.Text = "Enumerating " & SelectedDomain
            ' The domain name is passed as the worker argument, so DoWork reads it from e.Argument
            ' rather than from the tree.
            DomainEnum.RunWorkerAsync(SelectedDomain)

        Catch ex As Exception

            MsgBox(ex.Message)
            ' ShouldDebug is raised only around the DW call that writes the full exception text,
            ' then lowered again.
            ShouldDebug = True
            DW(ex.ToString())
            ShouldDebug = False

        End Try

    End Sub
    Private Sub mnuAddComputer_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If SelectedGroup <> "" Then
            ' The wait cursor set here is reset by ComputerPropertiesForm_Disposed when the
            ' properties form closes.
            Me.Cursor = Cursors.WaitCursor
            ComputerPropertiesForm = New frmComputerProperties()
            ComputerPropertiesForm.init("", SelectedGroup)
        End If
    End Sub
    Private Sub AddDomainToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Network3.Click
        Dim dlg As New dlgGetDomainName, d As String
        dlg.ShowDialog()
        ' And evaluates both sides without short-circuiting, which is harmless here because
        ' DomainName is only read.
        If dlg.DialogResult = DialogResult.OK And dlg.DomainName <> "" Then
            d = dlg.DomainName
            If d <> "" Then
                ' The group is created only if it is missing, so adding an existing domain name
                ' just rewrites its domain flag, directory flag and port.
                If Not GroupSettings.GroupExists(d) Then GroupSettings.AddGroup(d)

                GroupSettings.IsDomain(d) = True
                GroupSettings.IsActiveDirectory(d) = dlg.ActiveDirectory
                GroupSettings.PortNum(d) = "5900"

            End If
        End If
        ' The domain list is rebuilt even when the dialog was cancelled.
        FillDomains()
    End Sub
    ''' <summary>
    ''' Called once for each computer found. After a stop has cleared EnumeratingDomain, late
    ''' results only clear the wait cursor and are discarded.
    ''' </summary>
    Private Sub EnumAD_FoundOne(ByVal ComputerName As String, ByVal IPAddress As String, ByVal DomainName As String, ByVal Comments As String) Handles EnumAD.FoundOne
        If EnumeratingDomain = "" Then
            lstClients.UseWaitCursor = False
            Return
        End If
        Dim SelectedDomain As String

        Try
            SelectedDomain = GroupsTree.SelectedNode.Text
        Catch ex As Exception

        End Try

        Dim i As New ListViewItem
        i.Text = ComputerName
        i.SubItems.Add(IPAddress)
        i.SubItems.Add(False)
        i.SubItems.Add(False)
        i.SubItems.Add("")
        i.SubItems.Add(Comments)

        i.ImageIndex = 0


        Try
            Dim alreadyincluded As Boolean = False
            ' A result is kept only while the tree selection still names its domain, so switching
            ' nodes during a listing drops results for the old domain.
            If SelectedDomain = DomainName Then
                Try
                    ' Duplicates are found by a linear search on the computer name, so n results
                    ' cost about n²/2 comparisons; 1000 computers take roughly 500,000.
                    For j As Integer = 0 To lstClients.Items.Count - 1
                        If lstClients.Items.Item(j).Text = i.Text Then alreadyincluded = True
                    Next
                Catch ex As Exception
                End Try
                If Not alreadyincluded Then
                    lstClients.Items.Add(i)

                End If
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Only one of Domain1 (start listing) and Domain2 (stop) is visible, depending on whether a
    ''' listing is running.
    ''' </summary>
    Private Sub DomainsMenuStrip_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DomainsMenuStrip.Opening
        If EnumeratingDomain <> "" Then
            Domain1.Visible = False
            Domain2.Visible = True
        Else
            Domain2.Visible = False
            Domain1.Visible = True
        End If
    End Sub
    Private Sub StopImportToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Domain2.Click
        ' The flag is cleared first so that any FoundOne call still arriving is ignored.
        EnumeratingDomain = ""
        Try
            ' CancelAsync only requests cancellation; the worker has to notice it. Each step has
            ' its own Try, so a failure here, such as DomainEnum never having been created, does
            ' not skip the cursor reset or the directory cancel.
            DomainEnum.CancelAsync()
            DomainEnum.Dispose()
        Catch ex As Exception

        End Try
        Try
            lstClients.UseWaitCursor = False
            sp1.Text = ""
        Catch ex As Exception

        End Try
        Try
            EnumAD.Cancel = True
        Catch ex As Exception

        End Try
    End Sub
    Private Sub DeleteDomainToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Domain3.Click
        If Not DomainSelected() Then Return
        Dim SelectedDomain As String

        Try
            SelectedDomain = GroupsTree.SelectedNode.Text
        Catch ex As Exception

        End Try

        ' The same null-selection reasoning as in GetComputers applies; the tree is rebuilt after
        ' the domain is deleted from the settings.
        If SelectedDomain = "" Then Return

        PS.DeleteDomain(SelectedDomain)

        FillDomains()

    End Sub
    Private Sub ComputerPropertiesForm_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComputerPropertiesForm.Disposed
        Me.UseWaitCursor = False
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Icons are reloaded only when the form asks for it; the client list is always flagged for
    ''' refresh.
    ''' </summary>
    Private Sub ComputerPropertiesForm_RefreshLists(ByVal Icons As Boolean) Handles ComputerPropertiesForm.RefreshLists
        If Icons Then RefreshIcons()
        ShouldRefresh = True
    End Sub
    Private Sub Clients2_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clients2_8.Click
        CheckForServiceAccount()
        Try
            Dim c As New ArrayList
            ' Only the first selected computer is renamed. With nothing selected, c(0) throws and
            ' the catch makes the click do nothing.
            c = SelectedComputers(True)
            Dim cmp As lComputer = c(0)

            If cmp.HostName <> "" Then
                RenameComputer = New frmRenameComputer(cmp.HostName, SelectedGroup)
                RenameComputer.Show()
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub RenameComputer_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameComputer.Disposed
        ShouldRefresh = True
    End Sub
    Private Sub tbRDP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ConnectToSelectedTS()
        Try
            ' Sub-item 8 of the first selected row is stamped with the current date and time. If
            ' no row is selected or the row has fewer columns, the exception is ignored.
            lstClients.SelectedItems(0).SubItems(8).Text = Now.ToShortDateString() & " " & Now.ToShortTimeString()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub Tools10_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tools10_1.Click
        ScriptEditForm = New frmEditScripts
        ScriptEditForm.Show()
    End Sub
    Private Sub Tools10_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tools10_2.Click
        CustomCommandsEditor = New frmAddCommand
        CustomCommandsEditor.Show()
    End Sub
    Private Sub Tools11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tools11.Click
        Dim logpad As New frmLogViewer
        logpad.Show()
    End Sub
    Private Sub Clients14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clients14.Click
        ' Only the first selected client is opened; with no selection, the click does nothing.
        If lstClients.SelectedItems.Count < 1 Then Return
        Dim EntryChanges As New frmNewEntry(lstClients.SelectedItems(0).Text, SelectedGroup)
        EntryChanges.Show()
    End Sub
    Private Sub Groups12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Groups12.Click
        Export2csv()
    End Sub

    Private Sub Clients0_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ClientsMenu.Opening
        ' The clients menu is rebuilt each time it opens, so it reflects the current selection.
        ReloadClientsMenu()
    End Sub
    Private Sub TestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub ComputerAutoRunsEditorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComputerAutoRunsEditorToolStripMenuItem.Click
        CheckForServiceAccount()
        Dim frmRemoteStartups1 As New frmRemoteStartups
        Dim Computers() As String = GetSelectedComputers(True)
        Try
            ' An empty or missing selection makes Computers(0) throw, and the form then opens
            ' without an address.
            frmRemoteStartups1.Address = Computers(0)
        Catch ex As Exception

        End Try

        frmRemoteStartups1.Show()
        frmRemoteStartups1.Refresh()

    End Sub
    Private Sub ImportFromActiveDirectoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tools1_3.Click
        If GroupSelected() Then
            ImportAD = New frmImportAD(SelectedGroup)
            ImportAD.Show()
        End If
    End Sub
    Private Sub ImportAD_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportAD.Disposed
        ' The client list is refreshed after the import window closes, so imported entries appear.
        ShouldRefresh = True
    End Sub
    Private Sub Groups5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Groups5.Click
        If SelectedGroup = "" Then
            'No scan
        Else
            Me.Cursor = Cursors.WaitCursor
            ComputerPropertiesForm = New frmComputerProperties()
            ' The form is opened with an empty computer name for the selected group; Disposed
            ' resets the wait cursor.
            ComputerPropertiesForm.init("", SelectedGroup)
            ComputerPropertiesForm.Show()
        End If
    End Sub
    Private Sub Groups1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Groups1.Click
        If GroupSelected() Then
            If SelectedGroup = "" Then
                'No scan
            Else
                StartScan(True, SelectedGroup)
            End If
        End If

    End Sub
    Private Sub Clients15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim c As New ArrayList
        c = SelectedComputers(True)
        Dim l As Integer = 0
        Try
            l = c.Count
        Catch ex As Exception

        End Try
        Try
            ' VB array bounds are inclusive, so ipaddress gets l + 1 slots; with 3 computers the
            ' indices run 0 to 3 and the last slot stays Nothing.
            Dim ipaddress(l) As String
            For i As Integer = 0 To l - 1
                Dim cmp As lComputer = c(i)

                Try
                    ipaddress(i) = cmp.Address
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try
        Try
            RightTab.SelectedTabIndex = 1
        Catch ex As Exception

        End Try

    End Sub
    Private Sub cmdMinimizeToTray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMinimizeToTray.Click
        PS.Window_Height = Me.Size.Height
        PS.Window_Width = Me.Size.Width
        PS.MainForm_WindowState = Me.WindowState
        ' The tray menu is cleared before the fixed items are added, so repeated minimizing does
        ' not duplicate entries. The window size and state are stored in PS first, while the form
        ' is still visible.
        TrayMenu.MenuItems.Clear()
        TrayMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Task1, Me.Task2, Me.MenuItem18, Me.Task4, Me.MenuItem21, Me.Task3})
        FillScangroupsMenu()
        FillclientsMenus()
        Me.TrayIcon.Visible = True
        Me.Visible = False
    End Sub

    Private Sub SaveListViewSettings()

        Dim mSettings As New SaveListView.ListViewSettings(Me.lstClients)
        Dim output As Stream = Nothing
        Try

            Dim binaryFormatter As New BinaryFormatter
            ' FileMode.Create truncates an existing file. On any failure the stream is closed and
            ' the error is ignored, which can leave a partial file.
            output = New FileStream(Application.StartupPath & "\ListViewSettings.config", FileMode.Create, FileAccess.Write, FileShare.None)
            binaryFormatter.Serialize(output, mSettings)
            output.Close()

        Catch ex As Exception
            If output IsNot Nothing Then output.Close()
        End Try
    End Sub
    Private Sub RestoreListViewSettings()
        Dim input As Stream = Nothing

        Try

            Dim binaryFormatter As New BinaryFormatter
            ' If the file is missing or unreadable, the exception is ignored and the list keeps
            ' its current layout. The stream is closed before the layout is applied.
            input = New FileStream(Application.StartupPath & "\ListViewSettings.config", FileMode.Open, FileAccess.Read, FileShare.Read)
            Dim mSettings As SaveListView.ListViewSettings = CType(binaryFormatter.Deserialize(input), SaveListView.ListViewSettings)
            input.Close()
            mSettings.RestoreFormat(Me.lstClients)

        Catch ex As Exception
            If input IsNot Nothing Then input.Close()
        End Try

    End Sub
    Private Sub SaveManagedListStateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveManagedListStateToolStripMenuItem.Click
        SaveListViewSettings()

    End Sub
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click

        Try
            Dim MyUpdate As String = UpgDate

        Catch ex As Exception

        End Try


        Try

            ' With an update address, a download window is opened and kept on top; otherwise the
            ' downloads page opens in the default browser.
            If UpdateURL <> "" Then
                Dim updt As New frmDownloadNewVersion(UpdateURL)
                updt.Show()

                updt.TopMost = True
            Else
                System.Diagnostics.Process.Start("http://www.selrolio.example/venm/downloads")
            End If
        Catch ex As Exception
            MsgBox("Could not open the version file.  Please visit http://www.selrolio.example" & vbCrLf & vbCrLf & ex.Message)
        End Try
    End Sub
    Private Sub SetComputerCommentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetComputerCommentToolStripMenuItem.Click

        Dim cmp As New ArrayList
        ' The group is captured once, so every comment written below goes to the same group.
        Dim cScanGroup As String = SelectedGroup

        Try
            cmp = SelectedComputers(False)

            If cmp.Count > 0 Then

                Dim dlg As New frmComment(cmp)
                Dim cmt As String
                Dim item As lComputer
                If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                    cmt = dlg.Comment
                    ' Each computer's comment is set separately, so one failure skips only that
                    ' computer. ShouldRefresh is set even when the dialog is cancelled.
                    For i As Integer = 0 To cmp.Count - 1
                        Try
                            item = cmp(i)
                            gComputer.Comments(item.HostName, cScanGroup) = cmt
                        Catch ex As Exception

                        End Try
                    Next
                End If
                ShouldRefresh = True
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ThumbnailsToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThumbnailsToolStripMenuItem.DropDownOpening
        ' The submenu is rebuilt on each opening from tabs whose Tooltip is "thumbnails" and whose
        ' text is non-empty; each entry is handled by AddToExistingTab_Click.
        mnuExistingTab.DropDownItems.Clear()

        For Each t As DevComponents.DotNetBar.TabItem In RightTab.Tabs
            If t.Tooltip = "thumbnails" And t.Text <> "" Then
                mnuExistingTab.DropDownItems.Add(t.Text, mnuExistingTab.Image, AddressOf AddToExistingTab_Click)
            End If
        Next
    End Sub
    Private Sub AddToExistingTab_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ty As DevComponents.DotNetBar.TabItem
        Dim tempfolders, archives As String

        Dim cmp As New ArrayList
        cmp = SelectedComputers(False)
        If cmp Is Nothing OrElse cmp.Count = 0 Then Return

        Dim q As Integer = 0
        Dim idx As Integer = 0
        For Each ty In RightTab.Tabs
            ' Tabs are matched here by Tag rather than Tooltip, so a tab listed in the menu is
            ' filled only if its Tag is also "thumbnails". idx counts every tab, so it ends up as
            ' the matching tab's position.
            If ty.Tag = "thumbnails" And ty.Text = sender.text Then

                ' For a tab named Lab, the settings come from tm_Lab.ini in the startup folder;
                ' the temp-file and archive values are passed to every computer added.
                Dim thumbTab As String = Application.StartupPath & "\tm_" & sender.text & ".ini"
                Try
                    tempfolders = ini2.INIRead(thumbTab, "Settings", "TempFiles", "")
                    archives = ini2.INIRead(thumbTab, "Settings", "Archives", "")
                Catch ex As Exception

                End Try

                'This is a thumbview
                Dim sARR() As String = GetUserName(SelectedGroup, CType(cmp(q), lComputer).HostName)
                ' The user name and domain are looked up only for the first selected computer (q
                ' is 0) and are reused for every computer added below.
                Dim sUserName As String
                Dim sDomain As String
                Try
                    sUserName = sARR(0)
                    sDomain = sARR(1)
                Catch ex As Exception

                End Try

                Try
                    If sUserName <> "" Then
                        ' Encrypt is called with the domain value and the user name with
                        ' backslashes removed, and its result replaces sDomain. With an empty user
                        ' name, the value is passed on as read.
                        sDomain = Encrypt(sDomain, Replace(sUserName, "\", ""))
                    End If
                Catch ex As Exception

                End Try
                Try
                    For q = 0 To cmp.Count - 1
                        ' Each selected computer is added to the thumbnail container, which is the
                        ' first control on the tab; a failure stops the remaining additions.
                        CType(ty.AttachedControl.Controls.Item(0), clsThumbNail.ThumbnailContainer).AddComputer(CType(cmp(q), lComputer).Address, SelectedGroup, CType(cmp(q), lComputer).HostName, sUserName, sDomain, CType(cmp(q), lComputer).Comment, True, True, tempfolders, archives)
                    Next
                Catch ex As Exception

                End Try

                Try
                    RightTab.SelectedTabIndex = idx
                Catch ex As Exception

                End Try
            End If
            idx = idx + 1
        Next
    End Sub
End Class
