Imports System.Net
Imports System.IO
Imports System.Threading
Imports System.ServiceProcess
Imports System.Timers
Imports System.ComponentModel
Imports System.Web

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each icon goes into both image lists, so one index means the same icon in every view. A bad
    ''' file shows a message and is skipped; a missing folder is swallowed by the outer handler.
    ''' </summary>
    Private Sub RefreshIcons()
        Dim di As DirectoryInfo
        di = New DirectoryInfo(Application.StartupPath & "\icons")
        Try
            Dim FI() As FileInfo
            FI = di.GetFiles("*.ico")
            Array.Sort(FI)
            Dim FileCountr As Integer
            For FileCountr = 0 To UBound(FI)
                Try
                    Dim ThisIcon As Icon
                    ThisIcon = New Icon(FI(FileCountr).FullName)
                    Me.LargeImageList.Images.Add(ThisIcon)
                    Me.SmallImagelist.Images.Add(ThisIcon)
                Catch ex As Exception
                    MsgBox("Error adding " & FI(FileCountr).FullName & " to the list of icons." & vbNewLine & vbNewLine & ex.Message)
                End Try
            Next
        Catch ex As Exception
        End Try
        Me.LargeImageList.Images.Clear()
        Try
            Me.lstClients.LargeImageList = Me.LargeImageList
            Me.lstClients.SmallImageList = Me.SmallImagelist
        Catch ex As Exception

        End Try
    End Sub


    Private Sub GroupPropertiesForm_ExitScan(ByVal Group As String) Handles GroupPropertiesForm.ExitScan
        Me.StartScan(True, Group)
    End Sub

    ''' <summary>
    ''' The icons and NewGroup flags are not used here; names are reloaded and a refresh is flagged.
    ''' </summary>
    Private Sub GroupPropertiesForm_RefreshLists(ByVal icons As Boolean, ByVal NewGroup As Boolean) Handles GroupPropertiesForm.RefreshLists
        Me.FillScanNames()
        Me.ShouldRefresh = True
    End Sub

    Private Sub GroupsTree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles GroupsTree.AfterSelect
        Me.lstClients.UseWaitCursor = False
        ' Layout is suspended so the list/browser swap is laid out once, at ResumeLayout.
        Me.RightTab.SuspendLayout()
        If Me.GroupSelected = True Or Me.DomainSelected = True Then
            If Me.MainBrowser.Visible = True Then
                Me.MainBrowser.Hide()
                Me.lstClients.BringToFront()
                Me.lstClients.Show()
            End If
            ' The node text is the group key and is saved as the last group for the next start.
            SelectedGroup = e.Node.Text
            PS.LastGroup = SelectedGroup
            If Me.DomainSelected = True Then
                DW("Domain Selected: " & SelectedGroup)
                ' The list shows a wait cursor while this domain is still being enumerated.
                If Me.GroupsTree.SelectedNode.Text = Me.EnumeratingDomain Then Me.lstClients.UseWaitCursor = True
            Else
                DW("Group Selected: " & SelectedGroup)

            End If
            Me.RefreshClients()
        Else
            DW("No Domain or Group selected - showing browser")
            Me.lstClients.SendToBack()
            Me.lstClients.Hide()
            Me.MainBrowser.BringToFront()
            Me.MainBrowser.Show()
        End If
        Me.RightTab.ResumeLayout(True)
    End Sub


    Private Function GroupSelected() As Boolean
        Dim blnGroupSelected As Boolean = False
        Try

            ' Only a direct child of the first root node counts as a group; the root nodes
            ' themselves are at level 0 and never match. With no selected node, the exception is
            ' swallowed and the result is False.
            If Me.GroupsTree.SelectedNode.Level > 0 Then
                If Me.GroupsTree.SelectedNode.Parent.Text = Me.GroupsTree.Nodes.Item(0).Text Then
                    blnGroupSelected = True
                End If
            End If
        Catch ex As Exception

        End Try
        Return blnGroupSelected
    End Function

    ''' <summary>
    ''' Same test as GroupSelected, but against the second root node, under which FillDomains puts
    ''' the domains.
    ''' </summary>
    Private Function DomainSelected() As Boolean
        Dim blnDomainSelected As Boolean = False
        Try
            If Me.GroupsTree.SelectedNode.Level > 0 Then
                If Me.GroupsTree.SelectedNode.Parent.Text = Me.GroupsTree.Nodes.Item(1).Text Then
                    blnDomainSelected = True
                End If
            End If
        Catch ex As Exception

        End Try
        Return blnDomainSelected
    End Function
    ''' <summary>
    ''' Copies every selected list item, not only the one that was dragged, into the group under the
    ''' drop point.
    ''' </summary>
    Private Sub GroupsTree_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles GroupsTree.DragDrop
        Dim p As Point
        Dim DestinationGroup As String
        ' Only dragged ListViewItem data is accepted; any other drop is ignored.
        If e.Data.GetDataPresent("System.Windows.Forms.ListViewItem", True) Then

            Dim DestTreeView As System.Windows.Forms.TreeView
            DestTreeView = CType(sender, System.Windows.Forms.TreeView)
            ' e.X and e.Y are screen coordinates, so they must be converted before hit-testing the
            ' tree.
            p = CType(sender, System.Windows.Forms.TreeView).PointToClient(New System.Drawing.Point(e.X, e.Y))
            Dim DestNode As TreeNode = DestTreeView.GetNodeAt(p)
            ' Dropping on empty tree space does nothing.
            If DestNode Is Nothing Then Exit Sub
            DestinationGroup = DestNode.Text
            Dim strComputers() As String
            ' With nothing selected, strComputers stays Nothing.
            If Me.lstClients.SelectedItems.Count > 0 Then
                ReDim strComputers(Me.lstClients.SelectedItems.Count - 1)
                Dim MaxI As Integer = Me.lstClients.SelectedItems.Count - 1
                Dim i As Integer
                For i = 0 To MaxI
                    strComputers(i) = Me.lstClients.SelectedItems.Item(i).Text
                Next
            End If
            Dim SourceItem As ListViewItem
            SourceItem = CType(e.Data.GetData("System.Windows.Forms.ListViewItem"), ListViewItem)
            ' Dropping onto the group already shown does nothing.
            If DestinationGroup <> SelectedGroup Then
                For Each Computer As String In strComputers 'copy all items selected to the new group, not the same order as previous (dragged one may not be at the bottom)
                    CopyComputerTo(Computer, SelectedGroup, DestinationGroup, False)
                Next
                ' Switching to the destination makes the copied computers visible at once.
                SelectGroup(DestinationGroup)
            End If
        End If
    End Sub

    Private Sub GroupsTree_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles GroupsTree.DragEnter
        e.Effect = DragDropEffects.Copy     ' Always able to drop here.
    End Sub

    Private Sub GroupsTree_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles GroupsTree.DragOver


    End Sub

    Private Sub GroupsTree_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles GroupsTree.NodeMouseDoubleClick
        Control.CheckForIllegalCrossThreadCalls = False
        If e.Node.Text = "My Network Places" Then
            DomainFiller = New BackgroundWorker()
            If Not DomainFiller.IsBusy Then
                Cursor.Current = Cursors.WaitCursor
                DomainFiller.RunWorkerAsync()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. Every found domain becomes a group flagged as a domain with port
    ''' "5900". A group that already exists keeps its contents, but these two settings are
    ''' overwritten.
    ''' </summary>
    Private Sub DomainFiller_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles DomainFiller.DoWork
        Dim domsArray As New ArrayList
        domains = MasterBrowseList.GetDomains("")

        domsArray.AddRange(domains)
        If domsArray.Count > 0 Then
            For i As Integer = 0 To domsArray.Count - 1
                ' Adding only when absent lets repeated enumerations run without creating
                ' duplicate groups.
                If Not GroupSettings.GroupExists(domsArray(i)) Then
                    GroupSettings.AddGroup(domsArray(i))
                End If
                GroupSettings.IsDomain(domsArray(i)) = True
                GroupSettings.PortNum(domsArray(i)) = "5900"
            Next

        End If
        e.Result = domsArray
    End Sub

    Private Sub DomainFiller_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles DomainFiller.RunWorkerCompleted
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds the domain nodes under the second root from the stored domains; with none stored
    ''' the root is left empty.
    ''' </summary>
    Private Sub FillDomains()

        DW("Filling Domains")
        Dim i As Integer
        Dim domsArray As New ArrayList
        domsArray = PS.GetDomains()
        Me.GroupsTree.Nodes.Item(1).Nodes.Clear()
        If domsArray.Count > 0 Then
            Try

                For i = 0 To domsArray.Count - 1
                    ' A failing entry is skipped and the remaining domains are still added.
                    Try
                        Dim NewNode As New TreeNode
                        NewNode.Text = domsArray(i)

                        ' All domain nodes share image 3 and the domain context menu.
                        NewNode.ImageIndex = 3
                        NewNode.SelectedImageIndex = 3
                        NewNode.ContextMenuStrip = Me.DomainsMenuStrip
                        Me.GroupsTree.Nodes.Item(1).Nodes.Add(NewNode)
                    Catch ex As Exception

                    End Try
                Next

            Catch ex As Exception

            End Try
            Me.GroupsTree.Nodes.Item(1).Expand()
        End If
    End Sub


    Private Sub mnuenumDomain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Network1.Click
        EnumNetworks()
    End Sub

    Private Sub EnumNetworks()
        Control.CheckForIllegalCrossThreadCalls = False
        DomainFiller = New BackgroundWorker()
        If Not DomainFiller.IsBusy Then
            Cursor.Current = Cursors.WaitCursor
            DomainFiller.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' The argument is the domain name, and e.Result returns it; an empty name skips all work.
    ''' IsActiveDirectory yields a string that is compared with CStr(True) and CStr(False), that is
    ''' "True" and "False"; any other value writes nothing.
    ''' </summary>
    Private Sub DomainEnum_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles DomainEnum.DoWork
        Dim EnumDomain As String = e.Argument
        DW("Enumerating " & EnumDomain)
        If EnumDomain <> "" Then
            Dim IsActiveDirectoryServerDomain As String = GroupSettings.IsActiveDirectory(EnumDomain)

            If IsActiveDirectoryServerDomain = CStr(True) Then
                Dim AList As New ArrayList
                EnumAD = New clsActiveDirectory
                AList = EnumAD.GetComputers(EnumDomain)
                ' One exception ends the whole loop; computers already written stay stored.
                Try

                    Dim IL As ListViewItem
                    For i As Integer = 0 To AList.Count

                        IL = AList(i)
                        Dim _name As String = IL.Text
                        Dim Client As New VNCScanSettings.ClientSettings
                        ' Sub-item 1 holds the address and sub-item 2 the comment. A stored
                        ' comment is only overwritten by a non-empty one, so a blank entry doesn't
                        ' erase it.
                        Dim tmpip As String = IL.SubItems(1).Text
                        Dim tmpComment As String = IL.SubItems(2).Text
                        If IL.SubItems(2).Text <> "" Then gComputer.Comments(_name, EnumDomain) = IL.SubItems(2).Text
                        gComputer.IPAddress(_name, EnumDomain) = tmpip
                        gComputer.PortNum(_name, EnumDomain) = "5900"
                    Next
                Catch ex As Exception

                End Try

            ElseIf IsActiveDirectoryServerDomain = CStr(False) Then

                Dim t() As MasterBrowseList.MACHINE = MasterBrowseList.GetMasterBrowseList(EnumDomain)
                ' EnumeratingDomain is cleared in DomainEnum_RunWorkerCompleted. Returning here
                ' leaves e.Result unset.
                If EnumeratingDomain = "" Then Return
                For i As Integer = 0 To UBound(t)
                    If e.Cancel = True Then Exit Sub
                    Dim _name As String = t(i).Name
                    Dim Client As New VNCScanSettings.ClientSettings

                    ' Nameless entries are skipped. Each name is resolved to an address one at a
                    ' time on the worker thread, so big domains take a while.
                    If _name <> "" Then
                        Dim bIP As New Selrolio.CoolStuff
                        Dim tmpip As String = bIP.ResolveToIP(_name)
                        If t(i).Comment <> "" Then Client.Comments(_name, EnumDomain) = t(i).Comment
                        Client.IPAddress(_name, EnumDomain) = tmpip
                        Client.PortNum(_name, EnumDomain) = "5900"
                    End If
                Next
            End If
        End If
        e.Result = EnumDomain
        Exit Sub
    End Sub

    ''' <summary>
    ''' Replaces the list with the computers stored for DomainName. A failing item is skipped, and
    ''' because every exception is caught, EndUpdate is always reached.
    ''' </summary>
    Private Sub FillNetworkItem(ByVal DomainName As String)
        Dim listarray As New ArrayList
        listarray = GroupSettings.GetComputerNames(DomainName)
        Me.lstClients.BeginUpdate()
        Me.lstClients.Items.Clear()
        Try
            For i As Integer = 0 To listarray.Count - 1
                Dim item As New ListViewItem
                Try
                    item.Text = listarray.Item(i)
                    item.SubItems.Add(gComputer.IPAddress(listarray.Item(i), DomainName))
                    item.ImageIndex = 0
                    Me.lstClients.Items.Add(item)
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try
        Me.lstClients.EndUpdate()
    End Sub

    ''' <summary>
    ''' Clearing EnumeratingDomain stops the wait cursor for this domain on later selections.
    ''' </summary>
    Private Sub DomainEnum_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles DomainEnum.RunWorkerCompleted

        EnumeratingDomain = ""
        lstClients.UseWaitCursor = False
        Me.sp1.Text = ""
        Me.ShouldRefresh = True
    End Sub

    ''' <summary>
    ''' Only opens for a domain node, passing False to EditGroup.
    ''' </summary>
    Private Sub mnuDomainProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Network2.Click
        If DomainSelected() = True Then
            GroupPropertiesForm = New frmGroupProperties
            GroupPropertiesForm.EditGroup(SelectedGroup, False)
            GroupPropertiesForm.Show()
        End If
    End Sub

    Private Sub m_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File3.Click, Task3.Click
        Me.Close()
    End Sub

    Private Sub NewManagementGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File2.Click
        GroupPropertiesForm = New frmGroupProperties
        GroupPropertiesForm.Show()


    End Sub

    ''' <summary>
    ''' The view is chosen by the menu item's text, so renaming an item breaks its case. The chosen
    ''' view is saved for the next start.
    ''' </summary>
    Private Sub DetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles View4.Click, View3.Click, View2.Click, View1.Click
        Dim s As String

        s = Trim(sender.text)
        Select Case s
            Case "Large Icons"
                Me.lstClients.View = View.LargeIcon
            Case "Small Icons"
                Me.lstClients.View = View.SmallIcon
            Case "List"
                Me.lstClients.View = View.List
            Case "Details"
                Me.lstClients.View = View.Details
        End Select
        PS.LastView = Me.lstClients.View
        CheckMenu(sender)
    End Sub

    ''' <summary>
    ''' Keeps exactly one view item checked.
    ''' </summary>
    Private Sub CheckMenu(ByRef mnu As ToolStripMenuItem)
        Me.View1.Checked = False
        Me.View2.Checked = False
        Me.View3.Checked = False
        Me.View4.Checked = False
        mnu.Checked = True
    End Sub

    ''' <summary>
    ''' Opens only the first selected computer; an empty selection ends in the swallowed exception.
    ''' </summary>
    Private Sub FTPPort21ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim Computers() As String = GetSelectedComputers(False)
            System.Diagnostics.Process.Start("ftp://" & Computers(0))
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' The tab's Tag decides which items show: none for "main" and the managed list tab (no Tag),
    ''' one for "thumbnails", all four otherwise.
    ''' </summary>
    Private Sub TabsMenuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TabsMenuStrip.Opening
        Select Case Me.RightTab.Tabs.Item(Me.RightTab.SelectedTabIndex).Tag
            Case "main", ""
                Me.Tabs3.Visible = False
                Me.Tabs2.Visible = False
                Me.Tabs1.Visible = False
                Me.Tabs4.Visible = False
            Case "thumbnails"
                Me.Tabs3.Visible = True
                Me.Tabs2.Visible = False
                Me.Tabs1.Visible = False
                Me.Tabs4.Visible = False
            Case Else
                Me.Tabs3.Visible = True
                Me.Tabs2.Visible = True
                Me.Tabs1.Visible = True
                Me.Tabs4.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' With no groups, indexing the first child throws, the exception is swallowed, and
    ''' SelectedGroup keeps its old value.
    ''' </summary>
    Private Sub SelectGroup(ByVal GroupName As String)
        Dim FoundIndex As Integer
        Try


            Dim i As Integer
            For i = 0 To Me.GroupsTree.Nodes.Item(0).Nodes.Count - 1
                If Me.GroupsTree.Nodes.Item(0).Nodes.Item(i).Text = GroupName Then
                    FoundIndex = i
                    Exit For
                End If
            Next
            Me.GroupsTree.SelectedNode = Me.GroupsTree.Nodes.Item(0).Nodes(FoundIndex)

            SelectedGroup = GroupName
            Me.RefreshClients()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub EditScriptsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ScriptEditForm = New frmEditScripts
        ScriptEditForm.Show()
    End Sub

    ''' <summary>
    ''' Saves window size and state on each tick, then deletes .tmp files in the program folder and
    ''' matching files in c:\temp. A file that can't be deleted is skipped and the rest continue.
    ''' </summary>
    Private Sub CleanTempTimer_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles CleanTempTimer.Elapsed
        Try

            PS.Window_Height = Me.Size.Height
            PS.Window_Width = Me.Size.Width
            PS.MainForm_WindowState = Me.WindowState
        Catch ex As Exception

        End Try
        Dim StartDir As New DirectoryInfo(Application.StartupPath)
        Dim sdfiles() As FileInfo = StartDir.GetFiles
        Dim i As Integer
        Try
            For i = 0 To UBound(sdfiles)
                Try
                    ' The extension is lower-cased, so ".TMP" matches as well.
                    If LCase(sdfiles(i).Extension) = ".tmp" Then sdfiles(i).Delete()
                Catch ex As Exception

                End Try
            Next

        Catch ex As Exception

        End Try
        If Directory.Exists("c:\temp") Then
            Dim cDir As New DirectoryInfo("c:\temp")
            Dim cfiles() As FileInfo = cDir.GetFiles("*.cmd")
            Try
                For i = 0 To UBound(cfiles)
                    Try
                        If LCase(cfiles(i).Extension) = ".bat" Or LCase(cfiles(i).Extension) = ".cmd" Or LCase(cfiles(i).Extension) = ".tmp" Then cfiles(i).Delete()
                    Catch ex As Exception

                    End Try
                Next
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub ResolveMACToIPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tools5.Click
        Dim f As New frmResolveMac
        f.Show()
    End Sub


    ''' <summary>
    ''' One window opens per selected computer. Element 0 of GetUserName is the user name and
    ''' element 1 the second part; a missing element leaves that value Nothing.
    ''' </summary>
    Private Sub ViewInstalledSoftwareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clients2_4.Click
        CheckForServiceAccount()
        Dim Selected() As String = GetSelectedComputers(True)
        Try
            For i As Integer = 0 To UBound(Selected)

                Dim Computer As String = Selected(i)
                Dim UsernameP2_str() As String = GetUserName(SelectedGroup, Computer)
                Dim UserName As String
                Try
                    UserName = UsernameP2_str(0)
                Catch
                End Try
                Dim UsernameP2 As String
                Try
                    UsernameP2 = UsernameP2_str(1)
                Catch
                End Try
                ' Empty names are skipped.
                If Selected(i) <> "" Then
                    Dim RemoteForm As New frmRemotePrograms(Selected(i), UserName, UsernameP2)
                    RemoteForm.Show()
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The command and script menus are rebuilt once the editor is gone, so its edits show up.
    ''' </summary>
    Private Sub CustomCommandsEditor_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustomCommandsEditor.Disposed
        FillCommands()
        FillScriptsMenu()
    End Sub

    Private Sub ScriptEditForm_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScriptEditForm.Disposed
        FillCommands()
        FillScriptsMenu()
    End Sub

    Private Sub VNCScanOnTheWebToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help2.Click
        System.Diagnostics.Process.Start("http://www.vendor.example/venm")
    End Sub

    Private Sub VNCScanForumAndBlogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("http://www.vendor.example/blog")
    End Sub

    ''' <summary>
    ''' Deploys to every computer in the list, not only the selected ones. PS.Flush runs before
    ''' PushPath is read, and only the first tab (index 0) is handled.
    ''' </summary>
    Private Sub DeployVNCToGroup()
        Dim selectedcomputers As New ArrayList
        PS.Flush()
        ' The push path must name an existing file; otherwise only message msg24 is shown.
        If PS.PushPath = "" Or File.Exists(PS.PushPath) = False Then
            MsgBox(GetLang("msg24"))
        Else
            Try
                Dim count As Integer
                Select Case Me.RightTab.SelectedTabIndex
                    Case 0
                        If Me.lstClients.Items.Count > 0 Then
                            For count = 0 To Me.lstClients.Items.Count - 1

                                ' Rows with a blank address column are left out, even when the
                                ' name alone would be sent.
                                If Me.lstClients.Items.Item(count).SubItems(1).Text <> "" Then
                                    ' Per computer, the address or the name is sent, as
                                    ' ShouldUseIP decides for this group.
                                    If ShouldUseIP(Me.lstClients.Items.Item(count).Text, SelectedGroup) = True Then
                                        selectedcomputers.Add(Me.lstClients.Items.Item(count).SubItems(1).Text)
                                    Else
                                        selectedcomputers.Add(Me.lstClients.Items.Item(count).Text)
                                    End If
                                End If
                            Next
                            mf = New frmDeployVNC(selectedcomputers, "", SelectedGroup)
                            AddHandler mf.StatusText, AddressOf DeployText
                            mf.Show()
                        End If
                End Select
            Catch
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Deploys only the selected rows. Unlike DeployVNCToGroup, the window opens even when the list
    ''' of targets is empty.
    ''' </summary>
    Private Sub DeployVNCToComputers()
        ' Restarting the timer moves the next cleanup 300000 ms (5 minutes) from now.
        CleanTempTimer.Stop()
        CleanTempTimer.Interval = 300000
        CleanTempTimer.Start()
        PushPath = PS.PushPath
        Dim selectedcomputers As New ArrayList
        If PushPath = "" Or File.Exists(PushPath) = False Then
            MsgBox(GetLang("msg24"))
            Exit Sub
        End If
        Try
            Dim count As Integer
            Select Case Me.RightTab.SelectedTabIndex
                Case 0
                    If Me.lstClients.SelectedItems.Count > 0 Then
                        For count = 0 To Me.lstClients.SelectedItems.Count - 1
                            If Me.lstClients.SelectedItems.Item(count).SubItems(1).Text <> "" Then
                                If ShouldUseIP(Me.lstClients.SelectedItems.Item(count).Text, SelectedGroup) = True Then
                                    selectedcomputers.Add(Me.lstClients.SelectedItems.Item(count).SubItems(1).Text)
                                Else
                                    selectedcomputers.Add(Me.lstClients.SelectedItems.Item(count).Text)
                                End If
                            End If
                        Next

                    End If

            End Select
        Catch
        End Try
        mf = New frmDeployVNC(selectedcomputers, "", SelectedGroup)
        AddHandler mf.StatusText, AddressOf DeployText
        mf.Show()
    End Sub

    Private Sub TasksBox_Collapsed(ByVal sender As Object, ByVal e As System.EventArgs)
        PS.TasksExpanded = False
    End Sub

    Private Sub TasksBox_Expanded(ByVal sender As Object, ByVal e As System.EventArgs)
        PS.TasksExpanded = True
    End Sub

    Private Sub tskQuickConnect_Collapsed(ByVal sender As Object, ByVal e As System.EventArgs)
        PS.QuickConnectExpanded = False
    End Sub

    Private Sub tskQuickConnect_Expanded(ByVal sender As Object, ByVal e As System.EventArgs)
        PS.QuickConnectExpanded = True
    End Sub

    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub tbNewGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GroupPropertiesForm = New frmGroupProperties
        GroupPropertiesForm.Show()
    End Sub

    Private Sub MyProperties_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyProperties.FormClosed
        FillScanNames()
    End Sub

End Class
