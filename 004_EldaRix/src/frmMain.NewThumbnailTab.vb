' Handlers and helpers on the main form that turn the current computer selection into a docked
' thumbnail container on a new RightTab tab. They wire that container's Connect, GotoComputer and
' ShouldClose events back to form methods. The rest of the file sets form opacity, runs searches,
' writes in-place edits of lstClients sub-items back to gComputer, opens the Computer Management
' console and runs notepad on selected computers. Both tab builders read folders from tmpshots.ini
' beside the executable and a saved-thumbnail file named tm_<tab name>.xml in the same folder.
' FillCommands and FillScriptsMenu fill cmbCommands and cmbScripts, and FillScriptsMenu runs again
' whenever ScriptEditor is disposed.
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Add To A New Tab"
    ''' <summary>
    ''' Asks for a tab name and builds a thumbnail tab for the selected computers, passing each
    ''' one's stored credentials with the password encrypted. It differs from th_NewTab only in
    ''' calling CheckForServiceAccount first and passing False as the eighth argument to
    ''' AddComputer.
    ''' </summary>
    Private Sub AddToANewTabToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddToANewTabToolStripMenuItem.Click

        ' Runs before the tab name dialog, so it happens even when the user then cancels.
        CheckForServiceAccount()

        Dim dlg As New dlgGetTabName
        Dim computers As New ArrayList

        ' The selection is taken before the dialog opens; False is passed here, where
        ' ExecuteCommandToolStripMenuItem_Click passes True.
        computers = SelectedComputers(False)

        Dim x As Integer = 0
        Dim Path, ArchivesPath As String
        ' A failure reading tmpshots.ini is swallowed, leaving Path and ArchivesPath unset, and
        ' they are still passed to every AddComputer call below.
        Try
            Path = INIRead(Application.StartupPath & "\tmpshots.ini", "Location", "Path", "")
            ArchivesPath = INIRead(Application.StartupPath & "\tmpshots.ini", "Archives", "Path", "")
        Catch ex As Exception

        End Try
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim NewTabName As String = dlg.NewTabName
            ' Cancel or an empty name creates no tab.
            If NewTabName <> "" Then
                Dim b As New DevComponents.DotNetBar.TabItem
                b.Text = NewTabName
                ' b is replaced by the tab RightTab creates, so the Tag, Tooltip and attached
                ' control set below belong to the tab that is actually shown.
                b = RightTab.CreateTab(NewTabName)
                b.Tag = "thumbnails"
                b.Tooltip = "thumbnails"
                Dim ThumbsLoaded As Boolean = False
                ' An existing tm_<name>.xml in the startup folder means saved data for this name.
                ' No deletes it and starts empty; if that delete fails the error is ignored, but
                ' thumbnails are still not loaded. Yes keeps the file and loads its thumbnails
                ' before the new computers are added.
                If File.Exists(Application.StartupPath & "\tm_" & NewTabName & ".xml") = True Then
                    If MsgBox("Saved data was found for a tab with that name.  Would you like to load all of the pre-existing thumbnails along with this new one or just start from scratch?  Click YES to use the existing thumbnails or click NO to just start from scratch with this new one.", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Try
                            File.Delete(Application.StartupPath & "\tm_" & NewTabName & ".xml")
                        Catch ex As Exception
                        End Try
                        ThumbsLoaded = False
                    Else
                        ThumbsLoaded = True
                    End If
                End If

                Try
                    Dim asas = New clsThumbNail.ThumbnailContainer(True, NewTabName, False, "")
                    ' Handlers are attached before LoadThumbnails and AddComputer run, so any
                    ' event raised while the container fills already reaches TnConnect,
                    ' tbGotoComputer or CloseThumbnailTab.
                    AddHandler asas.Connect, AddressOf TnConnect
                    AddHandler asas.GotoComputer, AddressOf tbGotoComputer
                    AddHandler asas.ShouldClose, AddressOf CloseThumbnailTab
                    If ThumbsLoaded = True Then
                        asas.LoadThumbnails()
                    End If

                    For x = 0 To computers.Count - 1
                        Dim tmp() As String
                        ' GetUserName returns the stored credentials for this host in the selected
                        ' group: index 0 is the user name and index 1 the password.
                        tmp = GetUserName(SelectedGroup, CType(computers.Item(x), lComputer).HostName)
                        Dim NewUserName, NewPassWord As String
                        ' If the array is Nothing or too short, the error is swallowed and
                        ' whatever was assigned so far is kept.
                        Try
                            NewUserName = tmp(0)
                            NewPassWord = tmp(1)
                        Catch ex As Exception

                        End Try
                        Try
                            ' The password is encrypted only when a user name exists. The second
                            ' argument is the user name with backslashes removed, so "CORP\admin"
                            ' is passed as "CORPadmin".
                            If NewUserName <> "" Then
                                NewPassWord = Encrypt(NewPassWord, Replace(NewUserName, "\", ""))
                            End If
                        Catch ex As Exception

                        End Try
                        ' Address, host name and Comment come from each lComputer, and the two
                        ' folders are the tmpshots.ini values read above.
                        asas.AddComputer(CType(computers.Item(x), lComputer).Address, SelectedGroup, CType(computers.Item(x), lComputer).HostName, NewUserName, NewPassWord, CType(computers.Item(x), lComputer).Comment, True, False, Path, ArchivesPath)
                    Next
                    ' The container is added to the tab's attached control, and Controls(0) is
                    ' then docked to fill, which relies on it being the first control there.
                    b.AttachedControl.Controls.Add(asas)
                    b.AttachedControl.Controls(0).Dock = DockStyle.Fill
                    Try
                        ' Selects the last tab in RightTab; a failure here is ignored.
                        RightTab.SelectedTabIndex = RightTab.Tabs.Count - 1
                    Catch ex As Exception

                    End Try

                Catch ex As Exception
                    ' Any error while building the container shows the full exception text, and
                    ' End then terminates the whole application.
                    MsgBox(ex.ToString)
                    End
                End Try
            End If

        End If

    End Sub
#End Region
#Region "Add To NewA Tab"
    ''' <summary>
    ''' Same flow as AddToANewTabToolStripMenuItem_Click, but without the service account check,
    ''' and with True as the eighth argument to AddComputer.
    ''' </summary>
    Private Sub th_NewTab()
        Dim dlg As New dlgGetTabName
        Dim computers As New ArrayList

        computers = SelectedComputers(False)

        Dim x As Integer = 0
        Dim Path, ArchivesPath As String
        Try
            ' Same tmpshots.ini reads as the menu handler; a failure leaves both paths unset.
            Path = INIRead(Application.StartupPath & "\tmpshots.ini", "Location", "Path", "")
            ArchivesPath = INIRead(Application.StartupPath & "\tmpshots.ini", "Archives", "Path", "")
        Catch ex As Exception

        End Try
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim NewTabName As String = dlg.NewTabName
            If NewTabName <> "" Then
                Dim b As New DevComponents.DotNetBar.TabItem
                b.Text = NewTabName
                b = RightTab.CreateTab(NewTabName)
                ' Unlike the menu handler, no Tooltip is set on this tab.
                b.Tag = "thumbnails"

                Dim ThumbsLoaded As Boolean = False
                ' Same choice as above: No deletes tm_<name>.xml and starts empty, Yes loads the
                ' saved thumbnails first.
                If File.Exists(Application.StartupPath & "\tm_" & NewTabName & ".xml") = True Then
                    If MsgBox("Saved data was found for a tab with that name.  Would you like to load all of the pre-existing thumbnails along with this new one or just start from scratch?  Click YES to use the existing thumbnails or click NO to just start from scratch with this new one.", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Try
                            File.Delete(Application.StartupPath & "\tm_" & NewTabName & ".xml")
                        Catch ex As Exception
                        End Try
                        ThumbsLoaded = False
                    Else
                        ThumbsLoaded = True
                    End If
                End If

                Try

                    Dim asas = New clsThumbNail.ThumbnailContainer(True, NewTabName, False, "")
                    AddHandler asas.Connect, AddressOf TnConnect
                    AddHandler asas.GotoComputer, AddressOf tbGotoComputer
                    AddHandler asas.ShouldClose, AddressOf CloseThumbnailTab
                    If ThumbsLoaded = True Then
                        asas.LoadThumbnails()
                    End If

                    For x = 0 To computers.Count - 1
                        Dim tmp() As String
                        ' Credentials come from GetUserName for the selected group; an array too
                        ' short to index leaves the names as they are.
                        tmp = GetUserName(SelectedGroup, CType(computers.Item(x), lComputer).HostName)
                        Dim NewUserName, NewPassWord As String
                        Try
                            NewUserName = tmp(0)
                            NewPassWord = tmp(1)
                        Catch ex As Exception

                        End Try
                        Try
                            If NewUserName <> "" Then
                                ' Encryption again uses the user name without backslashes and is
                                ' skipped when the user name is empty.
                                NewPassWord = Encrypt(NewPassWord, Replace(NewUserName, "\", ""))
                            End If
                        Catch ex As Exception

                        End Try
                        asas.AddComputer(CType(computers.Item(x), lComputer).Address, SelectedGroup, CType(computers.Item(x), lComputer).HostName, NewUserName, NewPassWord, CType(computers.Item(x), lComputer).Comment, True, True, Path, ArchivesPath)
                    Next
                    b.AttachedControl.Controls.Add(asas)
                    b.AttachedControl.Controls(0).Dock = DockStyle.Fill
                    Try
                        RightTab.SelectedTabIndex = RightTab.Tabs.Count - 1
                    Catch ex As Exception

                    End Try

                Catch ex As Exception
                    ' A build failure here also shows the exception and then ends the application.
                    MsgBox(ex.ToString)
                    End
                End Try
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Handles the container's GotoComputer event by selecting that host within its group.
    ''' </summary>
    Private Sub tbGotoComputer(ByVal HostName As String, ByVal GroupName As String)

        SelectComputer(GroupName, HostName)

    End Sub
    ''' <summary>
    ''' Handles the container's Connect event; both Boolean flags passed to ConnectToVNC are False.
    ''' </summary>
    Private Sub TnConnect(ByVal Hostname As String, ByVal GroupName As String)
        ConnectToVNC(False, False, Hostname, GroupName)
    End Sub

#Region "Transparency Controls"
    ''' <summary>
    ''' The four Level items step opacity down from fully opaque (1) to a quarter (0.25) in steps of
    ''' 0.25.
    ''' </summary>
    Private Sub Level1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Level1ToolStripMenuItem.Click
        Me.Opacity = 1
    End Sub

    Private Sub Level2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Level2ToolStripMenuItem.Click
        Me.Opacity = 0.75
    End Sub

    Private Sub Level3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Level3ToolStripMenuItem.Click
        Me.Opacity = 0.5
    End Sub

    Private Sub Level4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Level4ToolStripMenuItem.Click
        Me.Opacity = 0.25
    End Sub
#End Region
    ''' <summary>
    ''' Every tick of tmrClock saves the list view settings, so how often they are saved follows the
    ''' timer's interval.
    ''' </summary>
    Private Sub tmrClock_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrClock.Tick
        SaveListViewSettings()
    End Sub

    Private Sub cmdAddGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GroupPropertiesForm = New frmGroupProperties
        GroupPropertiesForm.Show()
    End Sub

    Private Sub cmdScanSelectedGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A scan starts only when a group is selected and its name is not empty.
        If GroupSelected() Then
            If SelectedGroup <> "" Then
                StartScan(True, SelectedGroup)
            End If
        End If
    End Sub

    Private Sub cmdDeployVNC_Load(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub cmdVNCDeployment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' CleanTempTimer is restarted at 300000 ms, five minutes counted from this click.
        CleanTempTimer.Stop()
        CleanTempTimer.Interval() = 300000
        CleanTempTimer.Start()
        ' With rows selected in lstClients, only those computers are deployed to; with none
        ' selected, the whole group is.
        If lstClients.SelectedItems.Count > 0 Then
            DeployVNCToComputers()
            Exit Sub
        End If
        DeployVNCToGroup()

    End Sub

    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tools2.Click
        SearchResultsForm = New frmSearchResults
        SearchResultsForm.Show()
    End Sub


    ''' <summary>
    ''' Both search paths skip empty text and open a fresh frmSearchResults; this one passes the
    ''' text twice, while the Enter key path passes it once.
    ''' </summary>
    Private Sub cmdSearch2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch2.Click
        Dim SearchText As String
        SearchText = txtSearch.Text()
        If SearchText <> "" Then
            SearchResultsForm = New frmSearchResults
            SearchResultsForm.Search(SearchText, SearchText)
        End If
    End Sub

    Private Sub txtSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
        ' Key code 13 is the Enter key.
        If e.KeyCode = 13 Then
            Dim SearchText As String
            SearchText = txtSearch.Text()
            If SearchText <> "" Then
                SearchResultsForm = New frmSearchResults
                SearchResultsForm.Search(SearchText)
            End If
        End If
    End Sub

    ''' <summary>
    ''' For each non-empty address from GetSelectedComputers(True) that passes sPing, compmgmt.msc
    ''' from the system folder is opened in mmc.exe with /s and /computer=&lt;address&gt;. Nothing
    ''' is launched for an address if that snap-in file is absent.
    ''' </summary>
    Private Sub Clients9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clients9.Click
        CheckForServiceAccount()

        Dim tmpIP As String
        Dim IPs() As String
        IPs = GetSelectedComputers(True)
        ' Any exception, including IPs being Nothing, ends the loop and is ignored.
        Try
            If IPs.Length > 0 Then
                For I As Integer = 0 To UBound(IPs)
                    If IPs(I) <> "" Then
                        tmpIP = IPs(I)

                        If sPing(tmpIP) Then
                            Dim sspath As String = System.Environment.SystemDirectory & "\compmgmt.msc"
                            If IO.File.Exists(sspath) Then
                                DW("mmc.exe " & sspath & " /s /computer=" & tmpIP)

                                Dim folderProcess As New Process
                                Dim folderProcessInfo As _
                                    New ProcessStartInfo("mmc.exe", sspath & " /s /computer=" & tmpIP)
                                folderProcessInfo.UseShellExecute = True
                                folderProcessInfo.WindowStyle = ProcessWindowStyle.Normal
                                folderProcessInfo.WorkingDirectory = System.Environment.SystemDirectory.ToString()
                                folderProcess.StartInfo = folderProcessInfo
                                folderProcess.Start()
                                ' Dispose releases only this Process object; the console it
                                ' started keeps running.
                                folderProcess.Dispose()
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception

        End Try


    End Sub

    Private Sub ToolBox_RegionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBox.RegionChanged

    End Sub

    ''' <summary>
    ''' Opens the computer properties form with an empty first argument and the selected group,
    ''' setting the wait cursor first. Without a selected group it shows a message instead.
    ''' </summary>
    Private Sub cmdAddComputer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If SelectedGroup <> "" And GroupSelected() = True Then
            Me.Cursor = Cursors.WaitCursor
            ComputerPropertiesForm = New frmComputerProperties
            ComputerPropertiesForm.init("", SelectedGroup)
            ComputerPropertiesForm.Show()
        Else
            MsgBox("You must first have a group selected before adding computers.", MsgBoxStyle.Information, "Problem adding a new computer")
        End If
    End Sub
    Private Sub DiscoverNetworksToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles DiscoverNetworksToolStripMenuItem.Click
        EnumNetworks()

    End Sub
    Private Sub lstClients_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstClients.SelectedIndexChanged
        ' Records the change in SelectedClientChanged and shows the selection count in SP5; a
        ' failure updating SP5 is ignored.
        SelectedClientChanged = True
        Try
            SP5.Text = lstClients.SelectedItems.Count & " items selected"
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Writes an edited sub-item back to gComputer, keyed by the row's Text and SelectedGroup, and
    ''' only when no domain is selected. Edits to column 0 and rows with empty Text are not stored.
    ''' </summary>
    Private Sub lstClients_SubItemEndEditing(ByVal sender As Object, ByVal e As ListViewEx.SubItemEndEditingEventArgs) Handles lstClients.SubItemEndEditing
        If DomainSelected() = False Then
            Select Case e.SubItem
                Case 0

                ' Only text that IsRealIP accepts is stored; otherwise the stored address is
                ' unchanged.
                Case 1 '"IP Address"
                    If e.DisplayText <> "" Then
                        If IsRealIP(e.DisplayText) = True Then
                            If e.Item.Text <> "" Then
                                gComputer.IPAddress(e.Item.Text, SelectedGroup) = e.DisplayText
                            End If

                        End If
                    End If
                ' Columns 2 to 4 go through CBool. Text it cannot convert throws, and the error is
                ' ignored, leaving the stored value unchanged. Clearing column 2 or 3 displays
                ' "False"; column 4 keeps the empty display.
                Case 2 '"VNC Found"

                    If e.DisplayText <> "" Then
                        Try
                            If e.Item.Text <> "" Then
                                gComputer.FoundVNC(e.Item.Text, SelectedGroup) = CBool(e.DisplayText)
                            End If
                        Catch ex As Exception
                        End Try
                    Else
                        e.DisplayText = "False"
                    End If

                Case 3 '"RDP Enabled"
                    If e.DisplayText <> "" Then
                        Try
                            If e.Item.Text <> "" Then
                                gComputer.HasRDP(e.Item.Text, SelectedGroup) = CBool(e.DisplayText)
                            End If
                        Catch ex As Exception
                        End Try
                    Else
                        e.DisplayText = "False"
                    End If
                Case 4 '"Online"
                    If e.DisplayText <> "" Then
                        Try
                            If e.Item.Text <> "" Then
                                gComputer.Online(e.Item.Text, SelectedGroup) = CBool(e.DisplayText)
                            End If
                        Catch ex As Exception
                        End Try
                    End If
                ' Columns 5 and 6 ignore empty text, so clearing them keeps the stored value.
                Case 5 '"Last User"
                    If e.DisplayText <> "" Then
                        If e.Item.Text <> "" Then
                            gComputer.LastUser(e.Item.Text, SelectedGroup) = e.DisplayText
                        End If
                    End If
                Case 6 '"Comments"

                    If e.DisplayText <> "" Then
                        If e.Item.Text <> "" Then
                            gComputer.Comments(e.Item.Text, SelectedGroup) = e.DisplayText
                        End If
                    End If

                ' Columns 7 to 12 store the text as entered, empty text included.
                Case 7 '"Last Polled"
                    If e.Item.Text <> "" Then
                        gComputer.LastPolled(e.Item.Text, SelectedGroup) = e.DisplayText
                    End If
                Case 8 '"Last Access"
                    If e.Item.Text <> "" Then
                        gComputer.LastAccess(e.Item.Text, SelectedGroup) = e.DisplayText
                    End If
                Case 9 '"Last Up"
                    If e.Item.Text <> "" Then
                        gComputer.LastUp(e.Item.Text, SelectedGroup) = e.DisplayText
                    End If
                Case 10 '"VNC Version"
                    If e.Item.Text <> "" Then
                        gComputer.VNCVersion(e.Item.Text, SelectedGroup) = e.DisplayText
                    End If
                Case 11 '"User"
                    If e.Item.Text <> "" Then
                        gComputer.User(e.Item.Text, SelectedGroup) = e.DisplayText
                    End If
                Case 12 '"Location"
                    If e.Item.Text <> "" Then
                        gComputer.Location(e.Item.Text, SelectedGroup) = e.DisplayText
                    End If

            End Select
        End If
    End Sub


    Private Sub ToolStripDropDownButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton1.Click

    End Sub


    Private Sub lnkNewGroup_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub

    ''' <summary>
    ''' Like cmdAddComputer_Click, but it checks only that SelectedGroup is non-empty and shows no
    ''' message when it is.
    ''' </summary>
    Private Sub lnkNewComputers_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        If SelectedGroup <> "" Then
            Me.Cursor = Cursors.WaitCursor
            ComputerPropertiesForm = New frmComputerProperties
            ComputerPropertiesForm.init("", SelectedGroup)
            ComputerPropertiesForm.Show()
        End If
    End Sub

    Private Sub lnkNewDomain_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub mnuAddComputer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddComputer.Click

    End Sub

    ''' <summary>
    ''' For each selected computer with a host name, remoteExec.Execute runs c:\windows\notepad.exe
    ''' at its address with the user name and password from GetUserName, passed without encryption.
    ''' An error for one computer is shown, and the loop goes on.
    ''' </summary>
    Private Sub ExecuteCommandToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExecuteCommandToolStripMenuItem.Click
        Dim runN As New remoteExec
        Dim computers As New ArrayList

        computers = SelectedComputers(True)
        Try
            If computers.Count > 0 Then
                For I As Integer = 0 To computers.Count - 1
                    Dim cpu As lComputer = computers.Item(I)
                    Dim sw As String() = GetUserName(SelectedGroup, cpu.HostName)
                    If cpu.HostName <> "" Then
                        Try
                            runN.Execute("c:\windows\notepad.exe", cpu.Address, sw(0), sw(1))
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

#Region "Command Library"
    Private Sub FillCommands()
        Try
            ' Commands are read from commands.xml in the data folder under SettingsRoot; any
            ' failure in the method is swallowed.
            Dim xml As New clsXML.Settings("Commands", SettingsRoot & "\data\commands.xml")
            Dim secs As Array
            Dim I As Integer
            cmbCommands.Items.Clear()
            secs = xml.GetSectionNames()
            ' When the file has no sections, a single "Ping IP" entry is written with command
            ' "ping -t %IP%" and commandwindowopen True, and the sections are read again.
            If secs.Length = 0 Then
                Try
                    xml.SaveSettingStr("Ping IP", "Name", "Ping IP")
                    xml.SaveSettingStr("Ping IP", "Command", "ping -t %IP%")
                    xml.SaveSettingStr("Ping IP", "Folder", "")
                    xml.SaveSettingStr("Ping IP", "commandwindowopen", "True")
                    secs = xml.GetSectionNames()
                Catch ex As Exception

                End Try
            End If
            ' Sections are sorted by name, and only those with a non-empty Name value are listed;
            ' the combo shows the section names, not the Name values.
            Array.Sort(secs)
            If secs.Length > 0 Then
                For I = 0 To UBound(secs)
                    If xml.GetSettingStr(secs(I), "Name", "") <> "" Then
                        cmbCommands.Items.Add(secs(I))
                    End If
                Next
            End If
            Try
                ' Selecting item 0 throws when the list is empty, and that error is ignored.
                cmbCommands.SelectedItem = cmbCommands.Items(0)
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Script Library"
    Private Sub FillScriptsMenu()

        Dim path As String = ScriptsRoot
        Dim directories As IO.DirectoryInfo()
        Try
            ' A missing or unreadable ScriptsRoot leaves directories as Nothing, and the method
            ' then changes nothing.
            directories = New IO.DirectoryInfo(path).GetDirectories

        Catch ex As Exception

        End Try
        ' The combo is cleared only when at least one subdirectory exists. Each subdirectory
        ' holding a script.xml is then listed by folder name.
        If directories IsNot Nothing AndAlso directories.GetLength(0) > 0 Then
            cmbScripts.Items.Clear()
            For I As Integer = 0 To UBound(directories)
                If File.Exists(directories(I).FullName & "\script.xml") = True Then
                    cmbScripts.Items.Add(directories(I).Name)
                End If

            Next
            Try
                ' If no folder had a script.xml, setting index 0 throws and is ignored.
                cmbScripts.SelectedIndex = 0
            Catch ex As Exception

            End Try
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Refills the scripts list when ScriptEditor is disposed, so script folders added or removed
    ''' while it was open are listed.
    ''' </summary>
    Private Sub ScriptEditor_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScriptEditor.Disposed
        FillScriptsMenu()
    End Sub
End Class
