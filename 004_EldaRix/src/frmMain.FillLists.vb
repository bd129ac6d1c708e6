' Fills the main form's group tree and client list view from stored settings and datasets, and
' runs a few per-computer actions. FillScanNames rebuilds the group nodes under the tree's root
' and reselects the group that was selected before. FillClientList turns the rows of one group's
' computer dataset into list items with icons, status images and a fixed set of sub-item columns.
' RefreshClients and DeleteGroup re-run those fills while keeping the sort order and the selected
' row position. CheckVersion probes a remote machine's registry and admin shares for a VNC server
' executable and stores its product version, a brand code and its path in client settings. The
' remaining routines open a remote share in Explorer, start or stop a remote service through a
' helper form, and run the timer-driven update check.
Option Explicit On

Imports System.Windows.Forms
Imports System.Threading
Imports System.Net
Imports Microsoft.Win32
Imports selrolio.networking
Imports vbnetactivedirectory
Imports System.Management
Imports System.ComponentModel
Imports EldaRix.MasterBrowseList
Imports ListViewEx
Imports EldaRix.NetUtils
Imports EldaRix.RDPManager
Imports EldaRix.ActiveD
Imports EldaRix.CustomIcon
Imports System.Timers
Imports System.Data
Imports System.Drawing
Imports System.IO
Imports selrolio.SelectAdContainerDialog

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Form Line Methods"
    ''' <summary>
    ''' Group names come from an SQL query ordered by SortRank when SortSpecial is on, otherwise
    ''' from the simple list; BeginUpdate and EndUpdate bracket the rebuild so the tree does not
    ''' redraw once per added node.
    ''' </summary>
    Public Sub FillScanNames()
        Dim SavedName As String = ""
        Dim CurSort As String = PS.SortSpecial
        ' The selected group is captured before the nodes are cleared so that the same group can
        ' be reselected once the tree is rebuilt.
        SavedName = SelectedGroup
        DW("Clearing nodes")
        GroupsTree.BeginUpdate()
        GroupsTree.Nodes(0).Nodes.Clear()
        Dim scannames As New ArrayList
        If PS.SortSpecial = True Then
            scannames = PS.GetGroupNamesSQL("SELECT * FROM tblGroups ORDER BY [SortRank]", False)
        Else
            DW("No SortSpecial so we're going the simple route")
            scannames = PS.GetGroupsSimpleAL()
        End If

        Dim Items As Integer = 0
        Dim Item As Integer
        ' Count is read inside a Try, so a list that cannot be counted leaves Items at 0 and takes
        ' the empty-list path below instead of throwing.
        Try
            Items = scannames.Count
        Catch ex As Exception
        End Try
        DW("There are " & Items & " group names")
        ' With no group names at all, the default group is given port "5900" and SortSpecial is
        ' turned off, and the names are read again through the simple list.
        If Items = 0 Then
            GroupSettings.PortNum("Default Group") = "5900"
            PS.SortSpecial = False
            scannames = PS.GetGroupsSimpleAL()
        End If
        Try
            For Item = 0 To scannames.Count
                Try
                    ' Blank names are skipped. Each other name becomes a child node with image
                    ' index 1 and the groups context menu, and the per-item Try keeps one failing
                    ' entry from stopping the others.
                    If scannames(Item) <> "" Then
                        Dim MyNode As TreeNode
                        Dim II As Integer = 0
                        Try
                            For II = 0 To GroupsTree.Nodes(0).Nodes.Count - 1
                            Next
                        Catch ex As Exception

                        End Try
                        MyNode = New TreeNode
                        MyNode.Text = scannames(Item)
                        MyNode.ImageIndex = 1
                        MyNode.SelectedImageIndex = 1
                        MyNode.ContextMenuStrip = GroupsMenuStrip
                        GroupsTree.Nodes(0).Nodes.Add(MyNode)
                    End If
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception
            ' Only an exception that escapes the whole loop reaches here; if the groups file
            ' exists, the user is told it is corrupted and the program ends through End.
            If File.Exists(GetGroupsPath) Then
                MsgBox("Your " & GetGroupsPath & " has been corrupted!  Please fix the corruption using your favorite " _
                       & "text editor or simply delete the file and restart VNCScan.  This is usually a sign of disk errors.  Please run a scan of your hard disk.",
                       MsgBoxStyle.Critical, "Critical Error!")
                End
            End If
        End Try
        Try
            GroupsTree.Nodes(0).Expand()
        Catch ex As Exception

        End Try

        Try
            ' The first group is selected as a default, and the loop below replaces that selection
            ' when the saved name is found. Example: with groups A, B and C and a saved name of B,
            ' A is selected first and then B.
            GroupsTree.SelectedNode = GroupsTree.Nodes(0).Nodes(0)
        Catch ex As Exception

        End Try
        Try
            If SavedName <> "" Then
                For I As Integer = 0 To GroupsTree.Nodes(0).Nodes.Count
                    If GroupsTree.Nodes(0).Nodes(I).Text = SavedName Then
                        GroupsTree.SelectedNode = GroupsTree.Nodes(0).Nodes(I)
                    End If
                Next
            End If
        Catch ex As Exception

        End Try

        GroupsTree.EndUpdate()
    End Sub


    ''' <summary>
    ''' OrderBy is used here only in log messages. Rows come from clsClientListComputers for
    ''' MyGroup, and an empty FilterString means no filter. Each visible row becomes one item whose
    ''' text is the host name, followed by sub-items in this order: IP, VNC found, RDP, online, last
    ''' user, comments, last polled, last access, last up, VNC version, user and location. Any code
    ''' that reads sub-items by index depends on this order.
    ''' </summary>
    Public Sub FillClientList(ByVal OrderBy As String, ByVal MyGroup As String, Optional FilterString As String = "")

        Try
            Dim ShowStatus As Boolean = PS.ShowStatus
            Dim UseCusIcons As Boolean = PS.UseCustomIcons
            Me.Cursor = Cursors.WaitCursor
            lstClients.LargeImageList = LargeImageList
            lstClients.SmallImageList = SmallImagelist
            ' State images are attached only when status display is on; otherwise the state list
            ' is removed so that no online or offline marks appear.
            If ShowStatus = False Then
                Try
                    lstClients.StateImageList = Nothing
                Catch ex As Exception

                End Try
            Else
                lstClients.StateImageList = ImageList1
            End If

            Dim names As New ArrayList


            Try
                Dim clist As New clsClientListComputers(MyGroup)
                Dim myDS As DataSet = New DataSet()
                If FilterString = "" Then
                    myDS = clist.GetComputersDS("")
                Else
                    myDS = clist.GetComputersDS(FilterString)
                End If

                With myDS.Tables(0)
                    lstClients.Cursor = Cursors.WaitCursor
                    lstClients.BeginUpdate()
                    lstClients.Items.Clear()
                    If .Rows.Count > 0 Then
                        For Each MyRow As DataRow In .Rows
                            Try


                                ' A row is hidden only when strFreeField3 reads exactly "true".
                                ' The match is case-sensitive, so "True" is not hidden, and a
                                ' missing column leaves the row visible.
                                Dim hidden As Boolean = False
                                Try
                                    If MyRow("strFreeField3").ToString = "true" Then
                                        hidden = True
                                    End If
                                Catch ex As Exception
                                    ex.ToString()
                                End Try
                                ' Or evaluates both sides. Hidden rows are listed only while the
                                ' show-hidden menu item is checked.
                                If hidden = False Or ShowHiddenDevicesToolStripMenuItem.Checked Then
                                    Dim it As New ListViewItem
                                    Try
                                        ' Val reads the leading number of the text, so "3" gives
                                        ' icon 3 and non-numeric text gives 0; an exception also
                                        ' falls back to icon 0.
                                        it.ImageIndex = Val(MyRow("Icon").ToString)
                                    Catch ex As Exception
                                        it.ImageIndex = 0
                                    End Try

                                    If ShowStatus Then
                                        Try
                                            ' The Online text is converted with CBool. State image
                                            ' 0 marks online and 1 marks offline, and text that
                                            ' cannot be converted is shown as offline.
                                            If Not CBool(MyRow("Online").ToString) Then
                                                it.StateImageIndex = 1
                                            Else
                                                it.StateImageIndex = 0
                                            End If
                                        Catch ex As Exception
                                            it.StateImageIndex = 1
                                        End Try
                                    End If

                                    it.Text = MyRow("HostName").ToString
                                    Try
                                        it.SubItems.Add(MyRow("IPAddress").ToString)
                                    Catch ex As Exception
                                        it.SubItems.Add("0.0.0.0")
                                    End Try
                                    Try
                                        ' An empty FoundVNC value is shown as "False", so this
                                        ' column is never blank.
                                        If MyRow("FoundVNC").ToString = "" Then

                                            it.SubItems.Add("False")
                                        Else
                                            it.SubItems.Add(MyRow("FoundVNC").ToString)
                                        End If
                                    Catch ex As Exception
                                        it.SubItems.Add("False")
                                    End Try
                                    Try
                                        it.SubItems.Add(MyRow("HasRDP").ToString)
                                    Catch ex As Exception
                                        it.SubItems.Add("False")
                                    End Try
                                    Try
                                        it.SubItems.Add(MyRow("Online").ToString)
                                    Catch ex As Exception
                                        it.SubItems.Add("False")
                                    End Try
                                    ' These eight columns share one Try. If one of them throws,
                                    ' the columns after it are not added and the item has fewer
                                    ' sub-items, but the error is logged and the item is still
                                    ' listed.
                                    Try
                                        it.SubItems.Add(MyRow("LastUser").ToString)
                                        it.SubItems.Add(MyRow("Comments").ToString)
                                        it.SubItems.Add(MyRow("LastPolled").ToString)
                                        it.SubItems.Add(MyRow("LastAccess").ToString)
                                        it.SubItems.Add(MyRow("LastUp").ToString)
                                        it.SubItems.Add(MyRow("VNCVersion").ToString)
                                        it.SubItems.Add(MyRow("User").ToString)
                                        it.SubItems.Add(MyRow("Location").ToString)
                                    Catch ex As Exception
                                        DW(ex.ToString())
                                    End Try
                                    Try
                                        lstClients.Items.Add(it)
                                    Catch ex As Exception

                                    End Try

                                End If
                            Catch ex As Exception
                                DW("Error listing " & MyGroup & " ordered by " & OrderBy & " - " & ex.ToString)
                            End Try
                        Next
                    End If
                    ' The count shown is the dataset's total row count, which includes rows that
                    ' were hidden. Example: 10 rows with 2 hidden and the menu unchecked list 8
                    ' items, but the text reads 10 computers.
                    sp4.Text = (MyGroup & " - " & .Rows.Count & " computers")
                End With
            Catch ex As Exception
                lstClients.Items.Clear()
                DW("Error listing " & MyGroup & " ordered by " & OrderBy & " - " & ex.ToString)
            End Try

            ' The context menu depends on whether any item was actually listed, so an empty or
            ' failed fill gets the blank-list menu.
            If lstClients.Items.Count > 0 Then
                lstClients.ContextMenuStrip = ClientsMenu
            Else
                lstClients.ContextMenuStrip = mnuBlankClients
            End If


            lstClients.EndUpdate()


        Catch ex As Exception
            DW("Error listing " & MyGroup & " ordered by " & OrderBy & " - " & ex.ToString)
        End Try

        ' Both cursors are reset outside the outer Try, so the wait cursor is cleared even after
        ' an error.
        lstClients.Cursor = Cursors.Default
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Does nothing when no group is selected; otherwise it refills with the current sort and no
    ''' filter.
    ''' </summary>
    Private Sub FillClientList()
        If SelectedGroup = "" Then Exit Sub
        FillClientList(CurrentSort, SelectedGroup, "")

    End Sub

    ''' <summary>
    ''' Reruns the fill for the selected group and then reselects the row at the same index. If
    ''' nothing was selected, index stays 0. Example: with row 4 selected, row 4 is selected again
    ''' and scrolled into view after the refill, whichever computer now sits at that position.
    ''' </summary>
    Public Sub RefreshClients()
        Dim MyGroup As String

        Dim SavedGroup As String = SelectedGroup

        MyGroup = SelectedGroup
        Dim index As Integer
        Try
            index = lstClients.Items.IndexOf(lstClients.SelectedItems(0))
        Catch ex As Exception

        End Try

        Dim mysort As String
        ' An empty CurrentSort falls back to the IP sort and fills through the parameterless
        ' overload. Otherwise the group's stored LastSort takes precedence, and if none is stored,
        ' the current sort is saved as that group's LastSort.
        If CurrentSort = "" Then
            CurrentSort = SortID.IP
            FillClientList()
        Else
            mysort = GroupSettings.LastSort(SelectedGroup)
            If mysort <> "" Then
                Try
                    CurrentSort = mysort
                Catch ex As Exception

                End Try

            Else
                GroupSettings.LastSort(SelectedGroup) = CurrentSort
            End If
            FillClientList(CurrentSort, SelectedGroup, "")


        End If
        ' The old row index is reapplied only when the group is unchanged, because an index from
        ' another group's list would point at an unrelated computer.
        If SelectedGroup = SavedGroup Then
            Try
                lstClients.Items.Item(index).Selected = True
                lstClients.Items.Item(index).EnsureVisible()
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' The group is removed from settings before the tree is rebuilt, so the deleted name is not
    ''' read back in; the client list is then refilled for whatever group is selected.
    ''' </summary>
    Public Sub DeleteGroup(ByVal Name As String)
        GroupSettings.DeleteGroup(Name, True)
        FillScanNames()
        FillClientList()
    End Sub

    ''' <summary>
    ''' Timer Elapsed handler. When CheckUpdate is set, the update check runs on a new thread named
    ''' "auto", and PS.Flush runs on every tick regardless of that setting.
    ''' </summary>
    Private Sub CheckingUpdates(ByVal sender As Object, ByVal e As ElapsedEventArgs) Handles UpdateChecker.Elapsed
        If CheckUpdate Then
            Dim myupdate As New Thread(AddressOf CheckForUpdate)
            myupdate.Name = "auto"
            myupdate.Start()
        End If
        PS.Flush()
    End Sub

    ''' <summary>
    ''' Looks up the remote service image path under several service names in turn and keeps the
    ''' first one found. If none is found, it checks fixed install folders through the c$ admin
    ''' share. The path is then turned into a UNC path and its file version is read. The routine
    ''' exits early with status text when the remote registry cannot be opened or no VNC server is
    ''' found, and saves settings only when a version string was obtained.
    ''' </summary>
    Private Sub CheckVersion(ByVal Address As String, ByVal HostName As String, ByVal Mygroup As String)
        Dim SvcVersion As String
        Try
            Dim Computer As String = Address
            If Computer = "" Then
                Exit Sub
            End If
            Dim clientkey As RegistryKey
            Try
                ' Opening the remote registry can fail when the host is unreachable or access is
                ' refused; the localized msg10 text is shown and nothing is saved.
                clientkey = RegistryKey.OpenRemoteBaseKey( _
                                        RegistryHive.LocalMachine, Computer)
            Catch ex As Exception
                ex.ToString()
                sp1.Text = GetLang("msg10")
                SvcVersion = "Access Denied"
                Exit Sub
            End Try
            Dim ImagePath As String
            If SvcVersion <> "Access Denied" Then
                Try
                    ' Each later lookup runs only while ImagePath is still empty, so the first
                    ' service name that yields a path wins, and a lookup that throws just moves on
                    ' to the next name.
                    ImagePath = ReadServiceImagePath(clientkey, "WinVNC")
                Catch ex As Exception
                    ex.ToString()
                End Try
                If ImagePath = "" Then
                    Try
                        ImagePath = ReadServiceImagePath(clientkey, "tvnservice")
                    Catch ex As Exception
                        ex.ToString()
                    End Try
                End If
                If ImagePath = "" Then
                    Try
                        ImagePath = ReadServiceImagePath(clientkey, "tvnserver")
                    Catch ex As Exception
                        ex.ToString()
                    End Try
                End If
                If ImagePath = "" Then
                    Try
                        ImagePath = ReadServiceImagePath(clientkey, "WinVNC4")
                    Catch ex As Exception

                    End Try
                End If
                If ImagePath = "" Then
                    Try
                        ImagePath = ReadServiceImagePath(clientkey, "winvnc.exe")
                    Catch ex As Exception

                    End Try
                End If
                ' The registry key is closed here because every probe after this point goes
                ' through the file system over admin shares.
                clientkey.Close()
                If ImagePath = "" Then
                    Try
                        ' These fallbacks test fixed install folders on the remote machine through
                        ' UNC paths, again stopping at the first one that exists.
                        If System.IO.File.Exists("\\" & Computer & "\c$\program files\orl\vnc\winvnc.exe") Then
                            ImagePath = "\\" & Computer & "\c$\program files\orl\vnc\winvnc.exe"
                        End If
                    Catch ex As Exception

                    End Try
                End If

                If ImagePath = "" Then
                    Try
                        If System.IO.File.Exists("\\" & Computer & "\c$\program files\ultravnc\winvnc.exe") Then
                            ImagePath = "\\" & Computer & "\c$\program files\ultravnc\winvnc.exe"
                        End If
                    Catch ex As Exception

                    End Try
                End If
                If ImagePath = "" Then
                    Try
                        If System.IO.File.Exists("\\" & Computer & "\c$\program files (x86)\ultravnc\winvnc.exe") Then
                            ImagePath = "\\" & Computer & "\c$\program files (x86)\ultravnc\winvnc.exe"
                        End If
                    Catch ex As Exception

                    End Try
                End If
                If ImagePath = "" Then
                    Try
                        If System.IO.File.Exists("\\" & Computer & "\c$\program files\tigthvnc\tvnserver.exe") Then
                            ImagePath = "\\" & Computer & "\c$\program files\tigthvnc\tvnserver.exe"
                        End If
                    Catch ex As Exception

                    End Try
                End If
                If ImagePath = "" Then
                    Try
                        If System.IO.File.Exists("\\" & Computer & "\c$\program files (x86)\tigthvnc\tvnserver.exe") Then
                            ImagePath = "\\" & Computer & "\c$\program files (x86)\tigthvnc\tvnserver.exe"
                        End If
                    Catch ex As Exception

                    End Try
                End If
                If ImagePath <> "" Then
                    ' Registry values usually hold a quoted local path with arguments. Example:
                    ' "C:\Program Files\X\srv.exe" -service loses " -service" and its quotes,
                    ' becoming C:\Program Files\X\srv.exe; the drive letter C is then moved into
                    ' an admin share, giving \\host\C$\Program Files\X\srv.exe.
                    ImagePath = Replace(ImagePath, " -service", "")
                    ImagePath = Replace(ImagePath, Chr(34), "")
                    ImagePath = Trim(ImagePath)
                    If Not ImagePath.StartsWith("\\") Then
                        Dim DriveLetter As String = Strings.Left(ImagePath, 1)
                        ' Replace removes every occurrence of the first two characters, not only
                        ' the leading drive prefix.
                        ImagePath = Replace(ImagePath, Strings.Left(ImagePath, 2), "")
                        ImagePath = "\\" & Computer & "\" & DriveLetter & "$" & ImagePath
                    End If
                    If System.IO.File.Exists(ImagePath) Then
                        Try
                            Dim fv As FileVersionInfo = FileVersionInfo.GetVersionInfo(ImagePath)
                            SvcVersion = fv.ProductName & " " & fv.ProductVersion
                        Catch ex As Exception
                            DW("Could not get file info: " & ex.Message)
                            sp1.Text = ""
                            Exit Sub
                        End Try

                    Else
                        ' When the resolved path does not exist, two more fixed locations are
                        ' tried. If neither exists, SvcVersion stays unset and nothing is saved
                        ' for this computer.
                        ImagePath = "\\" & Computer & "\c$\Program Files\orl\vnc\winvnc.exe"
                        If System.IO.File.Exists(ImagePath) Then
                            Dim fv As FileVersionInfo
                            Try
                                fv = FileVersionInfo.GetVersionInfo(ImagePath)
                            Catch ex As Exception
                                sp1.Text = "Could not get file info: " & ex.Message
                                Exit Sub
                            End Try
                            SvcVersion = fv.ProductName & " " & fv.ProductVersion
                        Else
                            ImagePath = "\\" & Computer & "\c$\program files\realvnc\vnc4\winvnc4.exe"
                            If System.IO.File.Exists(ImagePath) Then
                                Dim fv As FileVersionInfo
                                Try
                                    fv = FileVersionInfo.GetVersionInfo(ImagePath)
                                Catch ex As Exception
                                    sp1.Text = ""
                                    Exit Sub
                                End Try
                                SvcVersion = fv.ProductName & " " & fv.ProductVersion
                            End If
                        End If
                    End If
                Else
                    ' Reached only when every registry and folder probe left ImagePath empty.
                    sp1.Text = "VNC was not found as a service on the remote computer " & HostName
                    Exit Sub
                End If
            End If

            ' Saves the version text, a brand code and the resolved path for this host within the
            ' group.
            If SvcVersion <> "" Then
                Dim set1 As New VNCScanSettings.ClientSettings

                set1.VNCVersion(HostName, Mygroup) = SvcVersion
                Try
                    ' The three substring checks run in order and a later match overwrites an
                    ' earlier one. For example, version text containing both "tight" and "vnc
                    ' server" ends with the third brand code.
                    If InStr(LCase(SvcVersion), "ultra") <> 0 Then set1.VNCBrand(HostName, Mygroup) = "ultra"
                    If InStr(LCase(SvcVersion), "tight") <> 0 Then set1.VNCBrand(HostName, Mygroup) = "tight128"
                    If InStr(LCase(SvcVersion), "vnc server") <> 0 Then set1.VNCBrand(HostName, Mygroup) = "realvnc4"
                Catch ex As Exception
                End Try
                set1.ServerPath(HostName, Mygroup) = ImagePath
                set1 = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' For each non-empty selected computer, starts Explorer on a UNC path built from the computer
    ''' name and the current thread's Name with "&amp;" removed. A failure for one computer is
    ''' swallowed and the loop continues.
    ''' </summary>
    Private Sub BrowseRemoteDrive()
        Dim Computer As String
        Dim SelectedComputers() As String = GetSelectedComputers(True)
        sp1.Text = ""
        Try
            If SelectedComputers.Length > 0 Then
                For Each Computer In SelectedComputers
                    If Computer <> "" Then
                        Try
                            Dim myfilesshare As New clsFileShares
                            myfilesshare.Path = "explorer.exe"
                            ' Doubled quotes put literal quotes around the path so that spaces
                            ' survive. Example: computer PC1 and thread name C$ give
                            ' /e,"\\PC1\C$".
                            myfilesshare.Args = "/e,""\\" & Computer & "\" & Replace(Thread.CurrentThread.Name, "&", "") & """"

                            myfilesshare.Open()
                        Catch ex As Exception
                        End Try
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates a new helper form in the shared MyfrmService field, asks it to start the service,
    ''' and then pumps messages with DoEvents until the form hides itself. The caller waits while
    ''' the UI keeps responding.
    ''' </summary>
    Private Sub StartService(ByVal Computer As String)
        MyfrmService = New frmRemoteStart
        Try
            MyfrmService.Visible = True
            MyfrmService.StartService(Computer)
            Do While MyfrmService.Visible = True
                Application.DoEvents()
            Loop
        Catch ex As Exception
            MsgBox(GetLang("msg11") & vbCrLf & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as StartService but stops the service, and on an exception shows the msg12 text
    ''' together with the exception details.
    ''' </summary>
    Private Sub StopService(ByVal Computer As String)
        MyfrmService = New frmRemoteStart
        Try
            MyfrmService.Visible = True
            MyfrmService.StopService(Computer)
            Do While MyfrmService.Visible = True
                Application.DoEvents()
            Loop
        Catch ex As Exception
            MsgBox(GetLang("msg12") & vbCrLf & ex.ToString)
        End Try
    End Sub
#End Region

End Class
