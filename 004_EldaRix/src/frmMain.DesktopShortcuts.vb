' Handles main-window actions on the computers selected in the client list. These actions include
' writing a per-computer viewer settings file to the desktop, sending Wake-on-LAN packets, opening
' ping, snapshot, properties, reboot and management windows, and dispatching navigator
' double-clicks by item caption. CreateShortcut resolves each target's host, port, password,
' plugin, switches and scale. It takes per-computer values first, then group settings, then
' defaults, and writes each one as an INI key into a file on the desktop. The handlers share the
' form's SelectedGroup, the lstClients selection and fields such as CurrentServer, tmpPath, Pinger
' and ComputerPropertiesForm, which each call overwrites.
Imports System.IO
Imports clsSelrolioNetworking.clsNetwork

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " VNC Startup Wizard"
    ''' <summary>
    ''' An empty Computername means the current list selection is used via GetSelComputers, and the
    ''' method does nothing if nothing is selected. An empty Groupname falls back to SelectedGroup.
    ''' Each target row with a name gets its own settings file. An empty host or a declined ping
    ''' prompt exits the whole method, so the remaining targets and the final message are skipped.
    ''' </summary>
    Private Sub CreateShortcut(ByVal Computername As String, ByVal Groupname As String)
        If Groupname = "" Then
            Groupname = SelectedGroup
        End If

        DW("Running Standard VNC Authentication method")
        Dim tPassword As String
        Dim vncPath As Object
        Dim ComArray As String(,)
        Dim tScale As Integer
        If Computername = "" Then
            If lstClients.SelectedItems.Count < 1 Then
                Exit Sub
            Else
                ComArray = GetSelComputers(False)
            End If
        Else
            ' ReDim (1,3) gives two rows of four columns, but only row 0 is filled, so row 1 keeps
            ' an empty name and the loop skips it. When Computername is an IP, column 0 gets the
            ' host name looked up for that IP, column 1 the IP, and column 2 the flag 1.
            ReDim ComArray(1, 3)
            If IsRealIP(Computername) Then
                ComArray(0, 0) = GroupSettings.GetHostNameFromIP(Computername, Groupname)
                ComArray(0, 1) = Computername
                ComArray(0, 2) = 1
            Else
                ComArray(0, 0) = Computername
                ComArray(0, 1) = 0
                ComArray(0, 2) = 0
            End If
        End If
        Dim x1 As Integer
        For x1 = 0 To UBound(ComArray)
            ' Rows with an empty name produce no file.
            If ComArray(x1, 0) = "" Then
            Else
                Dim Computer As String = ComArray(x1, 0)
                PS.Flush()
                Dim UseIP As Boolean
                UseIP = ShouldUseIP(Computer, Groupname)

                ' Viewer path precedence is the computer's own viewer if that file exists, else
                ' the group's viewer if it exists, else FinalVNCPath. Its folder is later used to
                ' locate the .dsm plugin files.
                vncPath = FinalVNCPath()
                If File.Exists(gComputer.ViewerPath(Computer, Groupname)) Then
                    vncPath = gComputer.ViewerPath(Computer, Groupname)
                ElseIf File.Exists(GroupSettings.ViewerPath(Groupname)) Then
                    vncPath = GroupSettings.ViewerPath(Groupname)
                End If
                ' When UseIP is False the stored name is used. Otherwise the stored IP is used
                ' only if it is non-empty, is not "...", and passes IsRealIP. Any other case falls
                ' back to the name.
                If UseIP = 0 Then
                    CurrentServer = gComputer.Computer(Computer, Groupname)
                Else
                    If gComputer.IPAddress(Computer, Groupname) <> "" And gComputer.IPAddress(Computer, Groupname) <> "..." Then
                        If IsRealIP(gComputer.IPAddress(Computer, Groupname)) Then
                            CurrentServer = gComputer.IPAddress(Computer, Groupname)
                        Else
                            CurrentServer = gComputer.Computer(Computer, Groupname)
                        End If
                    Else
                        CurrentServer = gComputer.Computer(Computer, Groupname)
                    End If
                End If
                If CurrentServer = "" Then
                    MsgBox("You selection did not have a valid hostname or IP address!")
                    Exit Sub
                End If


                ' A failed ping only asks. Answering No ends the whole method, not just this
                ' computer.
                If Not sPing(CurrentServer) Then
                    If MsgBox("Can not ping. Would you still like to connect to " & CurrentServer, MsgBoxStyle.YesNo, CurrentServer) = MsgBoxResult.No Then Exit Sub
                End If
                Dim ExpectedIP As String = gComputer.IPAddress(Computer, Groupname)

                Dim login As New VNCLogin
                ' The login settings are looked up by the stored computer name, not by the
                ' CurrentServer chosen above.
                login = VNCLoginSettings(gComputer.Computer(Computer, Groupname), Groupname)

                Try

                    ' A decryption failure is swallowed, and tPassword is left empty.
                    tPassword = strEncPass(login.Password, False)
                Catch ex As Exception
                    tPassword = ""

                End Try

                Dim tport As String

                ' An empty stored port falls back to 5900, the standard VNC display-0 port.
                tport = gComputer.PortNum(Computer, Groupname)
                If tport = "" Then
                    tport = "5900"
                End If
                Dim di As DirectoryInfo
                Try
                    ' The file is named after the computer and placed on the current user's
                    ' Desktop, for example Desktop\PC01.boz. Any existing file of that name is
                    ' deleted first, so the file is rebuilt from the keys written below.
                    di = New DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
                    tmpPath = di.FullName & "\" & gComputer.Computer(Computer, Groupname) & ".boz"
                    If File.Exists(tmpPath) Then File.Delete(tmpPath)
                Catch ex As Exception

                End Try
                ' A per-computer "true" enables the named plugin from the viewer's folder, e.g.
                ' tDSM "abc" gives <viewer folder>\abc.dsm. "false" explicitly disables it. Any
                ' other value, including empty, defers to the group: if the group uses DSM, the
                ' fixed msrc4plugin_noreg.dsm is enabled, otherwise nothing is written.
                Select Case LCase(gComputer.UseDSM(Computer, Groupname))
                    Case "true"
                        Dim tDSM As String = gComputer.DSMPlugin(Computer, Groupname)
                        ini.AddToINI("options", "DSMPlugin", Path.GetDirectoryName(vncPath) & "\" & tDSM & ".dsm", tmpPath)
                        ini.AddToINI("options", "UseDSMPlugin", "1", tmpPath)
                    Case "false"
                        ini.AddToINI("options", "UseDSMPlugin", "0", tmpPath)
                    Case Else
                        If GroupSettings.UseDSM(Groupname) Then
                            ini.AddToINI("options", "DSMPlugin", Path.GetDirectoryName(vncPath) & "\" & "msrc4plugin_noreg.dsm", tmpPath)
                            ini.AddToINI("options", "UseDSMPlugin", "1", tmpPath)
                        End If
                End Select

                ' Switch source precedence is the computer override, then non-empty group
                ' switches, then PS.Switches. Slashes become dashes and the text is split on
                ' dashes, so "/scale 2 -8bit" becomes "", "scale 2 " and "8bit". A value
                ' containing a dash or slash is split too.
                Dim CommandLine() As String
                If gComputer.OverrideCommandLine(Computer, Groupname) Then
                    CommandLine = Split(Replace(gComputer.CommandLine(Computer, Groupname), "/", "-"), "-")
                ElseIf GroupSettings.Switches(Groupname) <> "" Then
                    CommandLine = Split(Replace(GroupSettings.Switches(Groupname), "/", "-"), "-")
                Else
                    CommandLine = Split(Replace(PS.Switches, "/", "-"), "-")
                End If
                Dim i As Integer
                For i = 0 To UBound(CommandLine)
                    Try
                        ' Each piece is trimmed and split on spaces into option and value. "scale
                        ' 2" gives Option1 "scale" and Option2 "2". A one-word piece makes
                        ' subCom(1) throw, leaving Option2 empty.
                        CommandLine(i) = Trim(CommandLine(i))
                        CommandLine(i) = Replace(CommandLine(i), "-", "")
                        Dim subCom() As String
                        subCom = Split(CommandLine(i), " ")
                        Dim Option1 As String
                        Dim Option2 As String = ""
                        Try
                            Option1 = subCom(0)
                            Option2 = subCom(1)
                        Catch ex As Exception

                        End Try
                        ' Only the option name is lowercased; the value keeps its case.
                        Option1 = LCase(Option1)
                        Try
                            If Option1 = "" Then
                            Else
                                Select Case Option1
                                    ' "scale N" writes the ratio 1/N, so "scale 2" sets scale_num
                                    ' 1 and scale_den 2, and ServerScale also becomes 2.
                                    Case "scale"
                                        ini.AddToINI("options", "scale", Option2, tmpPath)
                                        ini.AddToINI("options", "scale_num", "1", tmpPath)
                                        ini.AddToINI("options", "scale_den", Option2, tmpPath)
                                        ini.AddToINI("options", "ServerScale", Option2, tmpPath)
                                    ' "8bit" turns autodetect off and writes the same 8bit code as
                                    ' "8colors".
                                    Case "8bit"
                                        ini.AddToINI("options", "autodetect", "0", tmpPath)
                                        ini.AddToINI("options", "8bit", "3", tmpPath)
                                    Case Else
                                        ' Any other option is written as its own key, defaulting
                                        ' to 1 without a value. For example, "-fullscreen" becomes
                                        ' fullscreen=1.
                                        If Option2 = "" Then
                                            Option2 = 1
                                        End If
                                        ini.AddToINI("options", Option1, Option2, tmpPath)
                                End Select
                                ' Any option containing "color" disables autodetect. The named
                                ' colour options then also get an 8bit code from 1 to 6. For
                                ' example, "-256colors" writes 256colors=1, autodetect=0 and
                                ' 8bit=1.
                                If InStr(Option1, "color") Then
                                    ini.AddToINI("options", "autodetect", "0", tmpPath)
                                End If
                                Select Case Option1
                                    Case "256colors"
                                        ini.AddToINI("options", "8bit", "1", tmpPath)
                                    Case "64colors"
                                        ini.AddToINI("options", "8bit", "2", tmpPath)
                                    Case "8colors"
                                        ini.AddToINI("options", "8bit", "3", tmpPath)
                                    Case "8greycolors"
                                        ini.AddToINI("options", "8bit", "4", tmpPath)
                                    Case "4greycolors"
                                        ini.AddToINI("options", "8bit", "5", tmpPath)
                                    Case "2greycolors"
                                        ini.AddToINI("options", "8bit", "6", tmpPath)
                                End Select

                            End If
                        Catch ex As Exception
                            ' Errors while writing an option are shown to the user. Errors from
                            ' parsing the piece fall to the outer Catch and are skipped silently.
                            MsgBox(ex.ToString)
                        End Try


                    Catch ex As Exception

                    End Try
                Next
                ' Connection keys are written after all options.
                ini.AddToINI("connection", "host", CurrentServer, tmpPath)
                ini.AddToINI("connection", "port", tport, tmpPath)
                ' The password is written only when the computer does not use Windows
                ' authentication. It is the decrypted value, which may be empty if decryption
                ' failed.
                If gComputer.UseMSAuth(Computer, Groupname) = False Then
                    ini.AddToINI("connection", "Password", tPassword, tmpPath)
                End If
                ' The proxy is configured only when both host and port are set for the group.
                If GroupSettings.ProxyHost(Groupname) <> "" And GroupSettings.ProxyPort(Groupname) <> "" Then
                    ini.AddToINI("connection", "proxyhost", GroupSettings.ProxyHost(Groupname), tmpPath)
                    ini.AddToINI("connection", "proxyport", GroupSettings.ProxyPort(Groupname), tmpPath)
                    ini.AddToINI("options", "UseProxy", "1", tmpPath)
                End If

                ini.AddToINI("options", "nostatus", "1", tmpPath)
                tScale = 0
                ' A per-computer scale string wins. When it is empty, the checked menu items
                ' decide, and because each If overwrites the last, the highest checked of mnu11 to
                ' mnu14 wins. Strings other than "1/1" to "1/4" leave tScale at 0, so no
                ' ServerScale is written here.
                Select Case gComputer.Scale(Computer, Groupname)
                    Case ""
                        If mnu11.Checked Then tScale = 1
                        If mnu12.Checked Then tScale = 2
                        If mnu13.Checked Then tScale = 3
                        If mnu14.Checked Then tScale = 4
                    Case "1/1"
                        tScale = 1
                    Case "1/2"
                        tScale = 2
                    Case "1/3"
                        tScale = 3
                    Case "1/4"
                        tScale = 4

                End Select
                If tScale > 0 Then
                    ' This is written after the switch loop, so it is the last ServerScale write
                    ' for the file.
                    ini.AddToINI("options", "ServerScale", tScale, tmpPath)
                End If

                ini.AddToINI("options", "ExitCheck", "0", tmpPath)
                ini.AddToINI("options", "Sponsor", "0", tmpPath)
            End If
        Next
        MsgBox("A shortcut for the selected computer(s) has been created on your desktop.")

    End Sub
#End Region

    ''' <summary>
    ''' Opens a blank properties form for adding a computer, but only when a group is selected.
    ''' </summary>
    Private Sub ManuallyAddedToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If SelectedGroup <> "" Then
            ComputerPropertiesForm = New frmComputerProperties
            ComputerPropertiesForm.init("", SelectedGroup)
            ComputerPropertiesForm.Show()
        End If
    End Sub

#Region " Ping Code"
#End Region

    ''' <summary>
    ''' A scan starts only when a group is selected and its name is non-empty.
    ''' </summary>
    Private Sub IPNetworkScanToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If GroupSelected() Then
            If SelectedGroup <> "" Then
                StartScan(True, SelectedGroup)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Acts only when the first tab is active and items are selected, handling each selected item
    ''' on its own. The MAC is resolved from column 1 through clsStuff.GetMac. A throw or the
    ''' all-zero placeholder falls back to the MAC stored for the column 0 name.
    ''' </summary>
    Private Sub ToolStripMenuItem27_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TS_SendWakeOnLAN.Click
        Dim Waker As New LanWaker
        Dim x As Integer
        Dim Mac As String
        Dim tabIndex As Integer = RightTab.SelectedTabIndex
        If tabIndex = 0 AndAlso lstClients.SelectedItems.Count > 0 Then
            For x = 0 To lstClients.SelectedItems.Count - 1
                If lstClients.SelectedItems(x).SubItems(1).Text <> "" Then
                    Try
                        Try
                            Mac = clsStuff.GetMac(lstClients.SelectedItems(x).SubItems(1).Text)
                        Catch ex As Exception
                            Mac = "00-00-00-00-00-00"

                        End Try
                        If Mac = "00-00-00-00-00-00" Then
                            Mac = gComputer.Mac(lstClients.SelectedItems(x).SubItems(0).Text, SelectedGroup)
                        End If
                        If Mac <> "00-00-00-00-00-00" Then
                            ' Dashes are removed before sending. Only the "Done" result counts as
                            ' success and offers the ping window.
                            Mac = Replace(Mac, "-", "")
                            If LanWaker.SendWOL(Mac) = "Done" Then
                                If MsgBox("WOL was sent to " & lstClients.SelectedItems(x).SubItems(0).Text & ". Would you like to ping with the option to automatically connect?", MsgBoxStyle.YesNo, "Wake On Lan Status") = MsgBoxResult.Yes Then
                                    ' RunCommandOnUp is set before Start, so this ping window can
                                    ' connect once the computer answers.
                                    Pinger = New frmPing(lstClients.SelectedItems(x).SubItems(0).Text, lstClients.SelectedItems(x).SubItems(0).Text, SelectedGroup)
                                    Pinger.Show()
                                    Pinger.RunCommandOnUp = True
                                    Pinger.Start()
                                End If
                            End If
                        Else
                            ' Per-item errors are ignored, and the loop moves on to the next
                            ' selected computer.
                            MsgBox("I couldn't resolve the computer's MAC address and it's not in the database and the computer is not currently listening to pings.")
                        End If
                    Catch ex As Exception

                    End Try
                End If
            Next
        End If
    End Sub

    Private Sub CreateVNCDesktopShortcutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CreateVNCDesktopShortcutToolStripMenuItem.Click
        ' The empty name makes CreateShortcut use the list selection.
        CreateShortcut("", SelectedGroup)
    End Sub

    Private Sub mf_Endwait() Handles mf.Endwait
        ' These two handlers run on the mf events and toggle both the wait cursor and the wait
        ' panel together.
        Me.UseWaitCursor = False
        WaitPanel.Visible = False
    End Sub

    Private Sub mf_startWait() Handles mf.startWait
        Me.UseWaitCursor = True
        WaitPanel.Visible = True
    End Sub

    Private Sub SetPasswordsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetPasswordsToolStripMenuItem.Click
        StartWizard = New frmWizard
        StartWizard.Show()
    End Sub

    Private Sub CaptureScreenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CaptureScreenToolStripMenuItem.Click
        ' CheckForServiceAccount runs before any snapshot window opens. One window is shown per
        ' non-empty selected name.
        CheckForServiceAccount()
        Dim gGroup As String = SelectedGroup
        Dim ComArray() As String = GetSelectedComputers(True)
        Dim x As Integer
        For x = 0 To UBound(ComArray)
            If ComArray(x) <> "" Then
                Dim ScSnapshot As New frmSnapShot(ComArray(x), gGroup)
                ScSnapshot.Show()

            End If
        Next


    End Sub

    ''' <summary>
    ''' Dispatches on the item's caption text, so renaming an item in the navigator changes which
    ''' branch it reaches.
    ''' </summary>
    Private Sub AccessNavigator1_ItemDoubleClick(ByVal sender As Object, ByVal e As PureComponents.ActionSet.Navigators.GroupEventArgs)
        lstClients.Focus()
        Select Case e.Item.Text
            Case "VNC Remote Control"
                ConnectToVNC(False)
                Try
                    ' Records the connect time in column 8 of the first selected item. With no
                    ' selection the indexer throws and the error is ignored.
                    lstClients.SelectedItems(0).SubItems(8).Text = Now.ToShortDateString & " " & Now.ToShortTimeString
                Catch ex As Exception

                End Try
            Case "Remote Desktop"
                ConnectToSelectedTS()
                Try
                    lstClients.SelectedItems(0).SubItems(8).Text = Now.ToShortDateString & " " & Now.ToShortTimeString
                Catch ex As Exception

                End Try
            Case "Deploy VNC"
                DeployToSelected()
                Exit Sub
            Case "VNC Deployment Editor"
                Dim sel As New frmSelectProfile
                sel.Show()
                Exit Sub
            Case "Remove VNC"
                RemoveVNCFromSelected()
                Exit Sub
            Case "Enable RDP Access"
                ' Only the first selected computer is used. An empty array throws on computers(0),
                ' which is ignored.
                Dim computers() As String = GetSelectedComputers(True)
                Try
                    If computers(0) <> "" Then
                        Dim frmenRDP As New frmEnableRDP(computers(0))
                        frmenRDP.Show()
                    End If
                Catch ex As Exception

                End Try

            Case "Ping Computer"
                Dim itm As ListViewItem
                For Each itm In lstClients.SelectedItems
                    ' Each selected item gets its own ping window. Unlike the Wake-on-LAN path,
                    ' RunCommandOnUp is not set here.
                    Pinger = New frmPing(itm.SubItems(0).Text, itm.SubItems(0).Text, SelectedGroup)
                    Pinger.Show()
                    Pinger.Start()

                Next
            Case "Screen Capture"
                Dim sGroup As String = SelectedGroup
                Dim ComArray() As String = GetSelectedComputers(True)
                Dim x As Integer
                For x = 0 To UBound(ComArray)
                    If ComArray(x) <> "" Then
                        Dim ScSnapshot As New frmSnapShot(ComArray(x), sGroup)
                        ScSnapshot.Show()

                    End If
                Next


            Case "New Managed Group"
                GroupPropertiesForm = New frmGroupProperties
                GroupPropertiesForm.Show()
            Case "Reboot Computer"
                Dim cArray() As String = GetSelectedComputers(False)

                ' GetSelectedComputers may return Nothing. The If() substitutes an empty array, so
                ' the wizard still receives a list.
                Dim c1 As New ArrayList(If(cArray, New String() {}))
                RebootForm = New frmRebootWizard(c1, SelectedGroup)
                RebootForm.Show()
            Case "Computer Properties"

                ' Uses only the first selected item, and only while a group is selected.
                If lstClients.SelectedItems.Count > 0 And SelectedGroup <> "" Then
                    Dim ind As Integer = lstClients.SelectedItems(0).Index
                    Dim computer As String
                    Dim sGroup As String
                    Try
                        sGroup = SelectedGroup
                        computer = lstClients.SelectedItems(0).Text
                    Catch ex As Exception
                        Exit Sub
                    End Try

                    ' init fills the form and shows it.
                    ComputerPropertiesForm = New frmComputerProperties
                    ComputerPropertiesForm.init(computer, sGroup)
                End If
            Case "New Computer"
                If SelectedGroup <> "" Then
                    Me.Cursor = Cursors.WaitCursor
                    ComputerPropertiesForm = New frmComputerProperties
                    ComputerPropertiesForm.init("", SelectedGroup)
                    ComputerPropertiesForm.Show()
                End If
            Case "Computer Management"
                Dim Computer As String
                Dim _
                    cArray() As String = GetSelectedComputers(True)


                Try
                    ' For each non-empty selected name that answers a ping, mmc.exe is launched
                    ' with the compmgmt.msc snap-in and /computer=<name>. The launch happens only
                    ' if that snap-in exists in the system directory. Unreachable computers are
                    ' skipped without a message.
                    If cArray.Length > 0 Then

                        Dim s1 As Integer

                        For s1 = 0 To UBound(cArray)
                            If cArray(s1) <> "" Then
                                Computer = cArray(s1)
                                If sPing(Computer) Then
                                    Dim vMmcFileName As String
                                    vMmcFileName = Environment.SystemDirectory + "\" + "compmgmt.msc"

                                    If System.IO.File.Exists(vMmcFileName) Then
                                        DW("mmc.exe " & vMmcFileName & " /s /computer=" & Computer)
                                        Dim p1 As New System.Diagnostics.Process
                                        Dim info As New ProcessStartInfo("mmc.exe",
                                                                         vMmcFileName & " /s /computer=" & Computer)
                                        info.UseShellExecute = True
                                        info.WindowStyle = ProcessWindowStyle.Normal
                                        info.WorkingDirectory = Environment.SystemDirectory.ToString
                                        p1.StartInfo = info
                                        p1.Start()
                                        ' Dispose releases only this Process object's handle; the
                                        ' started console keeps running.
                                        p1.Dispose()
                                        ' Start management console for Computer.
                                    End If
                                End If
                            End If
                        Next
                    End If

                Catch ex As Exception
                End Try

            Case Else
                Try
                    ' Unmatched captions run as custom commands only when their parent group is
                    ' captioned "Custom Commands". An item with no parent throws, and that error
                    ' is ignored.
                    If e.Item.Parent.Text = "Custom Commands" Then
                        RunCustomCommand(e.Item.Text)
                    End If
                Catch ex As Exception

                End Try

        End Select
    End Sub

End Class
