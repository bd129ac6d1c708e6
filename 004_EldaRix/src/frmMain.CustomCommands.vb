' Acts on the computers selected in frmMain's client list: it runs user-defined custom commands,
' opens the remove and deploy forms, deletes, copies or moves computer records between groups, and
' records who is logged on. A custom command is looked up by name and its %placeholder% tokens are
' filled from per-computer settings read through gComputer. The result is written into a throwaway
' .cmd script that deletes itself at the end, and the script is launched with Shell. Both command
' runners push CleanTempTimer back to a five-minute interval before writing their script. Most
' lookups are wrapped in empty Try blocks, so a failed read leaves that value empty instead of
' stopping the action.
Imports System.IO
Imports Microsoft.Win32

Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows frmRemove for the selected computers only when the file at PS.PushPath exists and a
    ''' common\machine.ini sits in its folder. For example, "C:\push\setup.exe" leads to a check of
    ''' "C:\push\" &amp; "\common\machine.ini".
    ''' </summary>
    Private Sub RemoveVNCFromSelected()
        Try
            PS.Flush()
            If File.Exists(PS.PushPath) And File.Exists(Replace(PS.PushPath, Path.GetFileName(PS.PushPath), "") & "\common\machine.ini") Then

                Dim f As New frmRemove
                Dim clist As New ArrayList
                clist = SelectedComputers(False)
                Dim c As Integer = 0
                Try
                    ' If clist is Nothing, Count throws and c stays 0, so no form is shown.
                    c = clist.Count
                Catch ex As Exception
                End Try
                ' Add(c) declares indices 0 through c, so the array has one slot more than there
                ' are computers, and that last slot stays Nothing.
                Dim Add(c) As String
                Try
                    For i As Integer = 0 To c - 1
                        Dim comp As lComputer = clist.Item(i)
                        Try
                            Add(i) = comp.Address
                        Catch ex As Exception
                        End Try
                    Next
                Catch ex As Exception
                End Try
                Try
                    If c > 0 Then
                        f.SetComputers(Add)
                        f.Show()
                    End If
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub


	''' <summary>
	''' Each click creates a new editor and overwrites the CustomCommandsEditor field, so only the
	''' newest instance stays referenced.
	''' </summary>
	Private Sub mnuNewCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		CustomCommandsEditor = New frmAddCommand
		CustomCommandsEditor.Show()
	End Sub

    ''' <summary>
    ''' The clicked menu item's caption is used as the command's settings key, so the caption must
    ''' match the stored command name exactly. Nothing runs when no list rows are selected.
    ''' </summary>
    Private Sub CustomCommands(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If lstClients.SelectedItems.Count > 0 Then RunCustomCommand2(CType(sender, ToolStripItem).Text)
    End Sub

	Private Sub RunCustomCommand2(ByVal Command As String)
		' Restarting the timer with 300000 ms (five minutes) delays its next tick on every run.
		CleanTempTimer.Stop()
		CleanTempTimer.Interval = 300000
		CleanTempTimer.Start()
		Dim comp As lComputer
		Dim c As New EldaRix.VNCScanSettings.CustomCommands
		Dim clist As New ArrayList
		Dim i As Integer = 0
		clist = SelectedComputers(False)
		' Every call writes its own tmpcmd script, with one command line per selected computer.
		Dim ScriptPath As String = Application.UserAppDataPath & "\tmpcmd" & Guid.NewGuid().ToString("N") & ".cmd"
		Dim s As New System.IO.StreamWriter(ScriptPath)
		Dim PauseAfter As Boolean = False
		Dim sComand As String
		For i = 0 To clist.Count - 1
			comp = clist.Item(i)
			Dim MAC As String = ""
			Dim IP As String = ""
			Dim UserName As String = ""
			Dim WinPassword As String = ""
			Dim HName As String = ""
			Dim Comment As String = ""
			' A computer with neither a host name nor an IP gets no command line and no log entry.
			If comp.HostName <> "" Or comp.IPAddress <> "" Then

				sComand = c.GetSettingstr(Command, "Command", "")
				Try
					' The stored text "True" or "False" is converted to Boolean implicitly. An
					' unparsable value throws, and the catch keeps the previous value. Every
					' computer reads the same Command key, so each read gives the same result.
					PauseAfter = c.GetSettingstr(Command, "commandwindowopen", "False")
				Catch ex As Exception
				End Try

				Try
					' Hyphens become colons, so "00-11-22-33-44-55" is inserted as
					' "00:11:22:33:44:55".
					MAC = gComputer.Mac(comp.HostName, SelectedGroup)
					MAC = Replace(MAC, "-", ":")
					IP = gComputer.IPAddress(comp.HostName, SelectedGroup)
					Try
						Dim S1() As String
						' GetUserName's array supplies the user name at index 0 and the password
						' at index 1. A shorter array throws here, which leaves the later fields
						' empty.
						S1 = GetUserName(SelectedGroup, gComputer.Computer(comp.HostName, SelectedGroup))
						UserName = Trim(S1(0))
						WinPassword = Trim(S1(1))
					Catch ex As Exception
					End Try
					HName = gComputer.Computer(comp.HostName, SelectedGroup)
					Comment = gComputer.Comments(comp.HostName, SelectedGroup)
				Catch ex As Exception
				End Try
				' Only the all-upper and all-lower spellings are replaced, so %Host% stays
				' literal. %host% gets comp.Address, while %HOSTNAME% gets the stored computer
				' name. "%host%" cannot match inside "%hostname%", so the order of these
				' replacements does not matter. %PROGPATH% is wrapped in double quotes;
				' %GROUPSPATH% is not.
				If sComand <> "" Then
					sComand = Replace(sComand, "%host%", comp.Address)
					sComand = Replace(sComand, "%HOST%", comp.Address)
					sComand = Replace(sComand, "%HOSTNAME%", HName)
					sComand = Replace(sComand, "%hostname%", HName)
					sComand = Replace(sComand, "%MAC%", MAC)
					sComand = Replace(sComand, "%mac%", MAC)
					sComand = Replace(sComand, "%USERNAME%", Trim(UserName))
					sComand = Replace(sComand, "%username%", Trim(UserName))
					sComand = Replace(sComand, "%WINPASSWORD%", Trim(WinPassword))
					sComand = Replace(sComand, "%winpassword%", Trim(WinPassword))
					sComand = Replace(sComand, "%IP%", IP)
					sComand = Replace(sComand, "%ip%", IP)
					sComand = Replace(sComand, "%COMMENT%", Comment)
					sComand = Replace(sComand, "%comment%", Comment)
					sComand = Replace(sComand, "%PROGPATH%", Chr(34) & Application.StartupPath & Chr(34))
					sComand = Replace(sComand, "%progpath%", Chr(34) & Application.StartupPath & Chr(34))
					sComand = Replace(sComand, "%GROUPSPATH%", GroupsPath)
					sComand = Replace(sComand, "%groupspath%", GroupsPath)
					s.WriteLine(sComand)
				End If
            ' A log entry is added even when the template was empty. The trimmed password is
            ' masked wherever its text appears in the line, so with password "abc" any other "abc"
            ' in the command is also starred.
            Dim ml As New EldaRix.VNCScanSettings.MaintenanceLogs
            Dim LogCommand As String = sComand
            If Trim(WinPassword) <> "" Then LogCommand = Replace(LogCommand, Trim(WinPassword), "********")
            ml.AddLog(comp.HostName, "Custom Tool Usage Log", "Command Line: " & LogCommand)
			End If
		Next
		' With commandwindowopen the window waits on pause before the script deletes itself.
		' Otherwise the script deletes itself and exit closes the window.
		If PauseAfter = True Then
			s.WriteLine("pause")
			s.WriteLine("del " & Chr(34) & ScriptPath & Chr(34))
		Else
			s.WriteLine("del " & Chr(34) & ScriptPath & Chr(34))
			s.WriteLine("exit")
		End If
		s.Flush()
		s.Close()

		' Shell starts the script without waiting. The script still runs when no command lines
		' were written, and then it only deletes itself.
		Shell(ScriptPath, AppWinStyle.NormalFocus)
	End Sub

	''' <summary>
	''' Single-computer variant that takes the host and group explicitly. It builds comp locally,
	''' and the UseIP setting decides whether %host% becomes the stored IP or the host name.
	''' </summary>
	Private Sub RunCustomCommand(ByVal Command As String, ByVal HostName As String, ByVal Group As String)
		CleanTempTimer.Stop()
		CleanTempTimer.Interval = 300000
		CleanTempTimer.Start()
		Dim comp As lComputer
		Dim c As New EldaRix.VNCScanSettings.CustomCommands
		comp.HostName = HostName
		Dim ScriptPath As String = Application.UserAppDataPath & "\tmpcmd" & Guid.NewGuid().ToString("N") & ".cmd"
		Dim s As New System.IO.StreamWriter(ScriptPath)
		Dim PauseAfter As Boolean = False
		Dim sComand As String
		Dim MAC As String
		Dim IP As String
		Dim UserName As String
		Dim WinPassword As String
		Dim Comment As String
		' comp.IPAddress has not been filled yet at this point, so only HostName decides whether a
		' command line is written.
		If comp.HostName <> "" Or comp.IPAddress <> "" Then

			sComand = c.GetSettingstr(Command, "Command", "")
			Try
				PauseAfter = c.GetSettingstr(Command, "commandwindowopen", "False")
			Catch ex As Exception
			End Try

			Try
				MAC = gComputer.Mac(comp.HostName, Group)
				MAC = Replace(MAC, "-", ":")
				comp.IPAddress = gComputer.IPAddress(comp.HostName, Group)
				IP = comp.IPAddress
				If gComputer.UseIP(comp.HostName, Group) = True Then
					comp.Address = comp.IPAddress
				Else
					comp.Address = comp.HostName
				End If
				Try
					Dim S1() As String
					S1 = GetUserName(Group, gComputer.Computer(comp.HostName, Group))
					UserName = Trim(S1(0))
					WinPassword = Trim(S1(1))

				Catch ex As Exception
				End Try
				' The HostName parameter is overwritten with the stored computer name for
				' %HOSTNAME%, while comp.HostName keeps the original key used for lookups and the
				' log.
				HostName = gComputer.Computer(comp.HostName, Group)
				Comment = gComputer.Comments(comp.HostName, Group)
			Catch ex As Exception
			End Try
			If sComand <> "" Then
				sComand = Replace(sComand, "%host%", comp.Address)
				sComand = Replace(sComand, "%HOST%", comp.Address)
				sComand = Replace(sComand, "%HOSTNAME%", HostName)
				sComand = Replace(sComand, "%hostname%", HostName)
				sComand = Replace(sComand, "%MAC%", MAC)
				sComand = Replace(sComand, "%mac%", MAC)
				sComand = Replace(sComand, "%USERNAME%", Trim(UserName))
				sComand = Replace(sComand, "%username%", Trim(UserName))
				sComand = Replace(sComand, "%WINPASSWORD%", Trim(WinPassword))
				sComand = Replace(sComand, "%winpassword%", Trim(WinPassword))
				sComand = Replace(sComand, "%IP%", IP)
				sComand = Replace(sComand, "%ip%", IP)
				sComand = Replace(sComand, "%COMMENT%", Comment)
				sComand = Replace(sComand, "%comment%", Comment)
				sComand = Replace(sComand, "%PROGPATH%", Chr(34) & Application.StartupPath & Chr(34))
				sComand = Replace(sComand, "%progpath%", Chr(34) & Application.StartupPath & Chr(34))
				sComand = Replace(sComand, "%GROUPSPATH%", GroupsPath)
				sComand = Replace(sComand, "%groupspath%", GroupsPath)
				s.WriteLine(sComand)
			End If
		End If
        ' Unlike RunCustomCommand2, the log entry here is written even when HostName was empty. In
        ' that case LogCommand is Nothing and the entry reads "Command Line: ".
        Dim ml As New EldaRix.VNCScanSettings.MaintenanceLogs
        Dim LogCommand As String = sComand
        If Trim(WinPassword) <> "" Then LogCommand = Replace(LogCommand, Trim(WinPassword), "********")
        ml.AddLog(comp.HostName, "Custom Tool Usage Log", "Command Line: " & LogCommand)
		If PauseAfter = True Then
			s.WriteLine("pause")
			s.WriteLine("del " & Chr(34) & ScriptPath & Chr(34))
		Else
			s.WriteLine("del " & Chr(34) & ScriptPath & Chr(34))
			s.WriteLine("exit")
		End If
		s.Flush()
		s.Close()

		Shell(ScriptPath, AppWinStyle.NormalFocus)
	End Sub


    ''' <summary>
    ''' With AccessDb set, each non-empty name goes straight to GroupSettings.DeleteComputer.
    ''' Otherwise only names found in the group's current list are deleted, through a separate
    ''' settings object.
    ''' </summary>
    Private Sub DeleteComputers(ByVal ComputerNames() As String, ByVal GroupName As String)
        If AccessDb = True Then
            For Each c As String In ComputerNames
                If c <> "" Then
                    GroupSettings.DeleteComputer(GroupName, c)
                End If
            Next
        Else
            Dim i, k As Integer
            Dim Computers As New ArrayList
            Computers = GroupSettings.GetComputerNames(GroupName)
            Dim gs As Object
            ' This runs inside the branch where AccessDb is False, so gs is always a new
            ' clsGroupSettings.
            If AccessDb = True Then
            Else
                gs = New EldaRix.VNCScanSettings.clsGroupSettings
            End If

            Try
                For k = 0 To UBound(ComputerNames)
                    If ComputerNames(k) <> "" Then
                        For i = 0 To Computers.Count - 1
                            If Computers.Item(i) = ComputerNames(k) Then
                                gs.DeleteComputer(GroupName, Computers.Item(i))
                            End If

                        Next i
                    End If
                Next k
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Copies each listed per-computer setting from group src to group dst, reading through cs and
    ''' writing through cl. Settings not named below are not carried over.
    ''' </summary>
    Private Sub CopyComputerTo(ByVal ComputerName As String, ByVal src As String, ByVal dst As String, ByVal Move As Boolean)
        Dim cs As New EldaRix.VNCScanSettings.ClientSettings
        Dim cl As New EldaRix.VNCScanSettings.ClientSettings

        cl.IPAddress(ComputerName, dst) = cs.IPAddress(ComputerName, src)
        cl.CommandLine(ComputerName, dst) = cs.CommandLine(ComputerName, src)
        cl.Comments(ComputerName, dst) = cs.Comments(ComputerName, src)
        cl.CompanyName(ComputerName, dst) = cs.CompanyName(ComputerName, src)
        cl.ConnectAction(ComputerName, dst) = cs.ConnectAction(ComputerName, src)
        cl.EmailAddress(ComputerName, dst) = cs.EmailAddress(ComputerName, src)
        cl.FoundVNC(ComputerName, dst) = cs.FoundVNC(ComputerName, src)
        cl.HasRDP(ComputerName, dst) = cs.HasRDP(ComputerName, src)
        cl.Icon(ComputerName, dst) = cs.Icon(ComputerName, src)
        cl.LastUser(ComputerName, dst) = cs.LastUser(ComputerName, src)
        cl.LaunchAction(ComputerName, dst) = cs.LaunchAction(ComputerName, src)
        cl.Mac(ComputerName, dst) = cs.Mac(ComputerName, src)
        cl.OverrideAction(ComputerName, dst) = cs.OverrideAction(ComputerName, src)
        cl.OverrideCommandLine(ComputerName, dst) = cs.OverrideCommandLine(ComputerName, src)
        cl.OverrideTS(ComputerName, dst) = cs.OverrideTS(ComputerName, src)
        cl.Password(ComputerName, dst) = cs.Password(ComputerName, src)
        cl.PortNum(ComputerName, dst) = cs.PortNum(ComputerName, src)
        cl.PurchaseDate(ComputerName, dst) = cs.PurchaseDate(ComputerName, src)
        cl.RDP_Console(ComputerName, dst) = cs.RDP_Console(ComputerName, src)
        cl.UseDSM(ComputerName, dst) = cs.UseDSM(ComputerName, src)
        cl.UseIP(ComputerName, dst) = cs.UseIP(ComputerName, src)
        cl.UseMSAuth(ComputerName, dst) = cs.UseMSAuth(ComputerName, src)
        cl.User(ComputerName, dst) = cs.User(ComputerName, src)
        cl.ViewerPath(ComputerName, dst) = cs.ViewerPath(ComputerName, src)
        cl.WindowsPassword(ComputerName, dst) = cs.WindowsPassword(ComputerName, src)
        cl.WindowsUserName(ComputerName, dst) = cs.WindowsUserName(ComputerName, src)
        ' cn(1) has two slots and only the first is set. The Nothing left in the second compares
        ' equal to "" in VB, so DeleteComputers skips it.
        Dim cn(1) As String
        cn(0) = ComputerName
        ' Deletion happens only after every setting has been written to dst, so a move never
        ' removes the source before it has been copied.
        If Move = True Then
            DeleteComputers(cn, src)
        End If
        cs = Nothing
    End Sub

	Private Sub mnuEditGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Groups11.Click
		Try
			' ClickedNode holds the text of the last clicked tree node; when it is empty, no form
			' opens.
			If ClickedNode <> "" Then
				GroupPropertiesForm = New frmGroupProperties
				GroupPropertiesForm.EditGroup(ClickedNode, False)
				GroupPropertiesForm.Show()
			End If
		Catch ex As Exception
		End Try
	End Sub

    ''' <summary>
    ''' Sets Registered, rg, the title and tmReg from the license checks, restoring the visibility
    ''' captured on entry. When PS.KGFound is set, the license file and the Name and SN registry
    ''' values are removed first, and the final block forces trial mode whatever CheckKey1 returned.
    ''' </summary>
    Private Sub ValidateCopy()
        Dim vis As Boolean
        Dim kf As String
        vis = Me.Visible
        If PS.KGFound = True Then
            Dim r As RegistryKey
            Try
                File.Delete(LicensePath)
                ' CreateSubKey opens the key if it exists and creates it otherwise, so this line
                ' does not fail when the key is absent.
                r = Registry.CurrentUser.CreateSubKey("SOFTWARE\VNCScan")
                r.DeleteValue("Name")
                r.DeleteValue("SN")
            Catch ex As Exception
            End Try

        End If
        Dim Name As String
        Dim SN As String

        Try
            Dim r As RegistryKey
            r = Registry.CurrentUser.CreateSubKey("SOFTWARE\VNCScan")
            Name = r.GetValue("Name")
            SN = r.GetValue("SN")
        Catch ex As Exception
        End Try
        kf = Impersonate.d2
        ini.rad = ini.rad & kf

        If Not CheckKey1() Then
            DW("Unregistered version")

            ' The form is shown modelessly while the main form is disabled, and DoEvents keeps
            ' messages flowing until the user hides it. That is why CheckKey1 is called again
            ' afterwards.
            Dim frm As New frmPleaseRegister
            frm.Show()
            Me.Enabled = False
            While frm.Visible
                Application.DoEvents()
            End While
            Try
                frm.Close()
            Catch ex As Exception
            End Try

            If Not CheckKey1() Then
                Registered = False
                DW("Still in unregistered mode")
                CheckTime()
                rg = False
                ' In trial mode tmReg fires every 120000 ms (two minutes); the PS.KGFound block
                ' below sets 60000 ms instead.
                tmReg.Interval = 120000
                tmReg.Enabled = True
                tmReg.Start()

                Text = "Selrolio VENM Console" & " " & Application.ProductVersion & " " & "**TRIAL**" & " "
                Me.Enabled = True
                Me.Visible = vis
            Else
                Registered = True
                rg = True
                Me.Enabled = True
                Me.Visible = vis
                Text = "Selrolio VENM Console" & " " & Application.ProductVersion
            End If
        Else
            Registered = True
            rg = True
            Me.Enabled = True
            Me.Visible = vis
            Text = "Selrolio VENM Console" & " " & Application.ProductVersion
        End If
        If PS.KGFound = True Then
            Registered = False
            DW("Still in unregistered mode")
            CheckTime()
            rg = False
            tmReg.Interval = 60000
            tmReg.Enabled = True
            tmReg.Start()
            Text = "Selrolio VENM Console" & " " & Application.ProductVersion & " " & "**TRIAL**" & " "
            Me.Enabled = True
            Me.Visible = vis
        End If
    End Sub
	Private Sub mnuDeployVNC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clients1_1.Click

        Dim Groups As New ArrayList

        Try
            ' Only the children of the first root node are collected as group names; an empty tree
            ' throws and leaves Groups empty.
            For Each t As TreeNode In GroupsTree.Nodes(0).Nodes
                Groups.Add(t.Text)
            Next
        Catch ex As Exception
        End Try
		CleanTempTimer.Stop()
		CleanTempTimer.Interval = 300000
		CleanTempTimer.Start()
		' Deployment stops with a message when PushPath is empty or names no existing file.
		If PushPath = "" Or File.Exists(PushPath) = False Then
			MsgBox(GetLang("msg24"))
			Exit Sub
		End If
		Dim l As New ArrayList
        l = SelectedComputers(False)
        Dim a As New ArrayList


        Dim r As Integer
        Try
            For r = 0 To l.Count
                Dim comp As lComputer = l.Item(r)
                Try
                    ' Computers that did not answer a ping are added only if the user confirms
                    ' each one; pinged computers are added without asking.
                    If comp.Pinged = False Then
                        If MsgBox(GetLang("msg18") & comp.Address & GetLang("msg25"), vbYesNo, GetLang("msg18")) = vbYes Then
                            a.Add(comp.Address)
                        End If
                    Else
                        a.Add(comp.Address)
                    End If
                Catch ex As Exception
                End Try

            Next
        Catch ex As Exception
        End Try

        mf = New frmDeployVNC(a, "", SelectedGroup, Groups)

        ' mf is handled with Handles mf.Closed, so assigning a new form moves WizardClose to it.
        ' StatusText is attached by hand on each new instance.
        AddHandler mf.StatusText, AddressOf DeployText
        mf.Show()
	End Sub

	Private Sub WizardClose(ByVal sender As Object, ByVal e As System.EventArgs) Handles mf.Closed
		' Setting ShouldRefresh flags the list for a refresh after the deploy form closes.
		ShouldRefresh = True

	End Sub

	''' <summary>
	''' Records the console user of each selected computer that has an address and answered a ping.
	''' sGroup captures the group once at the start, so every LastUser write in this run goes to
	''' that group.
	''' </summary>
	Private Sub LoggedOnThread2()
		sp1.Text = "Working..."
		Dim l As New ArrayList
		l = SelectedComputers(False)
		Dim sGroup As String
		sGroup = SelectedGroup
		Dim r As Integer
		For r = 0 To l.Count - 1
			Dim comp As lComputer = l.Item(r)
			If comp.Address <> "" Then
				If comp.Pinged = True Then
					Dim ln As String
					Try
						sp1.Text = "Finding who is logged into " & comp.Address & "..."
						ln = ConsoleUser(comp.Address, sGroup)
                        ' A failing lookup is caught per computer, so the loop moves on to the
                        ' next one and leaves that computer's LastUser as it was.
                        gComputer.LastUser(comp.HostName, sGroup) = ln
					Catch ex As Exception
					End Try
                End If
			End If
		Next
		sp1.Text = ""
		' ShouldRefresh is set after the loop so the list is redrawn with the updated LastUser
		' values.
		ShouldRefresh = True

	End Sub

End Class
