' Code for the computer properties form that writes connection-log reports, deletes maintenance
' log entries, resolves host names and addresses through DNS, looks up MAC addresses, and keeps
' several option controls consistent with one another. The AccessDb flag chooses which log classes
' are used: one is keyed by computer and scan name, the other by host name or address. Editing
' fields and running lookups set the shared ShouldRefresh flag. The Closing handler reads that
' flag, together with a change of address since StartIP, to decide whether to raise RefreshLists.
' MAC lookup tries a broadcast first and, only if the user agrees, falls back to a WMI query on
' the remote machine.
Imports EldaRix.VNCScanSettings
Imports System.Management
Partial Public Class frmComputerProperties
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the connection report text, saves it to report.txt in the startup folder and opens
    ''' that file in Notepad. The log source depends on AccessDb.
    ''' </summary>
    Private Sub CreateConnPrintText()
        'Selects all the user's who were connected on the selected computer and outputs it to the screen

        If AccessDb Then
            Dim Logs As New clsConnectionLogs
            Dim Output As String
            ' In the AccessDb branch, logs are selected by ComputerName and the current scan name,
            ' not by address.
            Output = Logs.GetLogsText(ComputerName, m_CurrScanName)
            Try
                ' report.txt in the startup folder is overwritten on each call. If writing fails,
                ' Notepad is not launched, and the error message is shown.
                Dim SW As New System.IO.StreamWriter(Application.StartupPath & "\report.txt")
                SW.Write(Output)
                SW.Close()
                Try
                    ' A failure to start Notepad is swallowed, so the report file is still written
                    ' and no message is shown.
                    Process.Start("notepad.exe", Application.StartupPath & "\report.txt")
                Catch ex As Exception

                End Try
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            ' Outside the AccessDb branch, logs are keyed by the address typed in IP1 rather than
            ' by the computer name.
            Dim HostName As String = IP1.Value
            Dim Logs As New ConnectionLogs(HostName)
            Dim Output As String
            Output = Logs.GetLogsText
            Try
                Dim SW As New System.IO.StreamWriter(Application.StartupPath & "\report.txt")
                SW.Write(Output)
                SW.Close()
                Try
                    Process.Start("notepad.exe", Application.StartupPath & "\report.txt")
                Catch ex As Exception

                End Try
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Deletes every selected maintenance entry and then reloads the list.
    ''' </summary>
    Private Sub cmdDeleteEntry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeleteEntry.Click
        If AccessDb Then
            Try

                ' Selected entries are deleted by their item text. A failed deletion is shown and
                ' the remaining deletions still run.
                For i As Integer = 0 To lstMaintLogs.SelectedItems.Count - 1
                    Try
                        MaintLog.DeleteLog(lstMaintLogs.SelectedItems(i).Text)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                Next
            Catch ex As Exception

            End Try
        Else
            Dim HostName As String = IP1.Value
            ' Entries are looked up under the text of the host name box. An exception here ends
            ' the loop silently, so later selected entries are not deleted, unlike the AccessDb
            ' branch.
            Dim Logs As New MaintenanceLogs(txtHostName.Text)
            Try

                For i As Integer = 0 To lstMaintLogs.SelectedItems.Count - 1
                    Logs.DeleteEntry(lstMaintLogs.SelectedItems(i).Text)
                Next
            Catch ex As Exception

            End Try
        End If


        ' The list is reloaded in both branches so that it shows what was actually removed,
        ' including after partial failures.
        FillMaintLogs()
    End Sub

    ''' <summary>
    ''' Signature of the RefreshLists event raised on close; the Boolean comes from _Icons.
    ''' </summary>
    Public Delegate Sub RefreshListsEventHandler(ByVal Icons As Boolean)

    Public Delegate Sub DataErrorEventHandler(ByVal Message As String, ByVal ex As Exception)

    ''' <summary>
    ''' A changed address forces a refresh even when no edit handler set ShouldRefresh, so the
    ''' caller's lists pick up the new address.
    ''' </summary>
    Private Sub frmComputerProperties_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If StartIP <> IP1.Value Then ShouldRefresh = True

        If ShouldRefresh Then RaiseEvent RefreshLists(_Icons)
    End Sub
    ''' <summary>
    ''' Any key press marks the form for refresh, even if the address text ends up unchanged.
    ''' </summary>
    Private Sub IP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ShouldRefresh = True
    End Sub
    Private Sub txtLocation_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLocation.TextChanged
        ShouldRefresh = True
    End Sub
    Private Sub txtPurchaseDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPurchaseDate.TextChanged
        ShouldRefresh = True
    End Sub

    ''' <summary>
    ''' The direction of the lookup depends on which field is filled. A non-empty host name always
    ''' wins and is resolved forward to an address. Otherwise a typed address is resolved back to a
    ''' name. ShouldRefresh is set on every path, including failed lookups.
    ''' </summary>
    Private Sub cmdDNS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDNS.Click
        If txtHostName.Text <> "" Then
            Try
                Dim hostName As String = System.Net.Dns.GetHostName()
                Dim Addresses As System.Net.IPAddress() = System.Net.Dns.GetHostByName(txtHostName.Text).AddressList
                ' Only the first entry of AddressList is used. For a host with several addresses,
                ' whichever the resolver lists first is shown.
                IP1.Value = Addresses(0).ToString

            Catch ex As Exception
                ' The exception text is matched case-insensitively to give a shorter "not found"
                ' message. Any other message is shown as it is.
                If InStr(ex.Message.ToLower, "no such host") > 0 Then
                    MsgBox("Host not found. (" & txtHostName.Text & ")")
                Else
                    MsgBox(ex.Message)
                End If

            End Try
            ShouldRefresh = True
            Exit Sub
        End If
        ' An address of "" or "..." is treated as no address entered.
        If IP1.Value <> "" And IP1.Value <> "..." Then
            Try
                Dim Entry As System.Net.IPHostEntry
                Entry = System.Net.Dns.Resolve(IP1.Value)
                txtHostName.Text = Entry.HostName
            Catch ex As Exception
                MsgBox(ex.Message)

            End Try
            ShouldRefresh = True
            Exit Sub
        End If
        ShouldRefresh = True
    End Sub
    ''' <summary>
    ''' Sets the host name and resolves it. With a non-empty name this takes the forward-lookup path
    ''' and fills IP1.
    ''' </summary>
    Public Sub AddComputer(ByVal Computername As String)
        txtHostName.Text = Computername
        ResolveAddress()
    End Sub
    ''' <summary>
    ''' Same decision logic as cmdDNS_Click, so that it can be called without a button event.
    ''' </summary>
    Private Sub ResolveAddress()
        If txtHostName.Text <> "" Then
            Try
                Dim hostName As String = System.Net.Dns.GetHostName()
                Dim Addresses As System.Net.IPAddress() = System.Net.Dns.GetHostByName(txtHostName.Text).AddressList
                IP1.Value = Addresses(0).ToString

            Catch ex As Exception
                If InStr(ex.Message.ToLower, "no such host") > 0 Then
                    MsgBox("Host not found. (" & txtHostName.Text & ")")
                Else
                    MsgBox(ex.Message)
                End If

            End Try
            ShouldRefresh = True
            Exit Sub
        End If
        If IP1.Value <> "" And IP1.Value <> "..." Then
            Try
                Dim Entry As System.Net.IPHostEntry
                Entry = System.Net.Dns.Resolve(IP1.Value)
                txtHostName.Text = Entry.HostName
            Catch ex As Exception
                MsgBox(ex.Message)

            End Try
            ShouldRefresh = True
            Exit Sub
        End If
        ShouldRefresh = True
    End Sub
    ''' <summary>
    ''' The broadcast lookup result of "00-00-00-00-00-00" is treated as a failure, and the user is
    ''' offered the slower WMI query. If IP1 is blank or "...", nothing happens.
    ''' </summary>
    Private Sub cmdResolveMac_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResolveMac.Click
        Dim MAC As String
        Dim NetStuff As New clsNetwork.clsStuff
        If IP1.Value <> "" And IP1.Value <> "..." Then
            MAC = clsNetwork.clsStuff.GetMac(IP1.Value)
            If MAC = "00-00-00-00-00-00" Then

                If MsgBox("Could not get the MAC address using a broadcast. Would you like to try using WMI to do this?" & vbNewLine & vbNewLine & "It could lock the program up for a minute.", MsgBoxStyle.YesNo, "Resolve MAC Address") = MsgBoxResult.Yes Then
                    MAC = GetMacAddress(IP1.Value)
                End If


            End If
            ' Colons are replaced so both sources give one format, e.g. "00:1A:2B:3C:4D:5E"
            ' becomes "00-1A-2B-3C-4D-5E". If the user declines WMI, the all-zero value is still
            ' written.
            txtMAC.Text = Replace(MAC, ":", "-")
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Queries the remote machine's IP-enabled adapters over WMI and returns the MAC of the adapter
    ''' whose first address equals IPAdd. Every error is swallowed, so callers see the all-zero
    ''' default whenever no match is read.
    ''' </summary>
    Private Function GetMacAddress(ByVal IPAdd As String) As String
        'gets the mac address of a computer with ip address : IPAdd

        Dim Output As String = "00-00-00-00-00-00"
        Dim OutPut_ As String = ""
        Try


            Dim connOptions As New ConnectionOptions
            Dim Scope As ManagementScope
            ' The WMI path is built from the host name box, or from IPAdd when the host name box
            ' is blank.
            Dim Target As String = txtHostName.Text
            If Target = "" Then Target = IPAdd
            Dim Path As String = "\\" & Target & "\root\cimv2"


            ' Credentials are looked up by scan name and host name: element 0 is the user and
            ' element 1 the password. Unless both are non-empty, the scope is built without
            ' options and connects as the current user.
            Dim AdminAccount() As String = GetUserName(m_CurrScanName, txtHostName.Text)

            If AdminAccount(0) <> "" And AdminAccount(1) <> "" Then
                connOptions.Username = AdminAccount(0)
                connOptions.Password = AdminAccount(1)
                Scope = New ManagementScope(Path, connOptions)

            Else
                Scope = New ManagementScope(Path)
            End If
            Dim QueryString As String = "SELECT * FROM Win32_NetworkAdapterConfiguration WHERE IPEnabled = 1"
            Dim Query As New ObjectQuery(QueryString)
            Dim Search As New ManagementObjectSearcher(Scope, Query)
            Dim Collection As ManagementObjectCollection

            ' Get runs the query against the remote host and can block while it is contacted,
            ' which is why the caller warns the user first.
            Collection = Search.Get

            For Each System As ManagementObject In Collection
                Try
                    ' Only the first element of IPAddress is compared, so an adapter holding IPAdd
                    ' as a secondary address is not matched. The per-adapter Try skips adapters
                    ' whose IPAddress cannot be read. If several adapters match, the last one
                    ' wins.
                    If CType(System.Properties("IPAddress").Value, String())(0) = IPAdd Then
                        OutPut_ = System("MacAddress").ToString
                        ' An empty MacAddress does not overwrite the default.
                        If OutPut_ <> "" Then Output = OutPut_
                    End If
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try
        Return Output
    End Function
    ''' <summary>
    ''' The dialog result is not checked. The text box changes only when Dlg.FileName names an
    ''' existing file.
    ''' </summary>
    Private Sub cmdBrowseForViewer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseForViewer.Click
        Dim Dlg As New OpenFileDialog
        Dlg.FileName = "vncviewer"
        Dlg.DefaultExt = ".exe"
        Dlg.Filter = "Executables|*.exe"
        Dlg.InitialDirectory = IO.Path.GetDirectoryName(PS.PushPath)
        Dlg.CheckFileExists = True
        Dlg.ShowDialog()
        If IO.File.Exists(Dlg.FileName) Then
            txtViewerPath.Text = Dlg.FileName
        End If
    End Sub

    ''' <summary>
    ''' Maps slider positions 0 to 4 to a resolution label and an icon size that grows by 10 pixels
    ''' per step, e.g. position 2 gives "1024x768" and 50x50. Positions 3 and 4 share the 60x60
    ''' size.
    ''' </summary>
    Private Sub TrackBar1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.ValueChanged
        Dim MaxVal As Integer = TrackBar1.Value
        Select Case TrackBar1.Value
            Case 0
                Dim S As System.Drawing.Size
                S.Height = 30
                S.Width = 30
                MonitorPic.Size = S
                lblResolution.Text = "640x480"
            Case 1
                lblResolution.Text = "800x600"
                Dim S As System.Drawing.Size

                S.Height = 40

                S.Width = 40
                MonitorPic.Size = S
            Case 2
                lblResolution.Text = "1024x768"
                Dim S As System.Drawing.Size
                S.Height = 50
                S.Width = 50
                MonitorPic.Size = S
            Case 3
                lblResolution.Text = "1280x1024"
                Dim S As System.Drawing.Size
                S.Height = 60
                S.Width = 60
                MonitorPic.Size = S
            Case 4
                lblResolution.Text = "Fit to Screen"
                Dim S As System.Drawing.Size
                S.Height = 60
                S.Width = 60
                MonitorPic.Size = S

        End Select
    End Sub

    Private Sub chkOverrideAction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


        cmbLaunchAction.Enabled = chkOverrideAction.Enabled


    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    ''' <summary>
    ''' The command line box is editable only while its checkbox is ticked.
    ''' </summary>
    Private Sub chkCommandLine_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCommandLine.CheckedChanged
        txtCommandLine.Enabled = chkCommandLine.Checked
    End Sub

    ''' <summary>
    ''' The launch action list is usable only while the override is checked.
    ''' </summary>
    Private Sub chkOverrideAction_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOverrideAction.CheckedChanged
        cmbLaunchAction.Enabled = chkOverrideAction.Checked
    End Sub

    ''' <summary>
    ''' Reverse-resolves the address in IP1 into the host name box with a wait cursor shown. If IP1
    ''' is blank or "...", only the cursor is reset.
    ''' </summary>
    Private Sub chkResolveFromIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkResolveFromIP.Click


        FlushDNS()

        ' An address of "" or "..." is treated as no address entered.
        If IP1.Value <> "" And IP1.Value <> "..." Then
            Me.UseWaitCursor = True

            Try
                Dim Entry As System.Net.IPHostEntry
                Entry = System.Net.Dns.GetHostByAddress(IP1.Value)
                Dim HostName As String = Entry.HostName
                If HostName = "" Then HostName = IP1.Value
                txtHostName.Text = HostName
            Catch ex As Exception
                If InStr(ex.Message.ToLower, "no such host") > 0 Then
                    MsgBox("Host not found. (" & txtHostName.Text & ")")
                Else
                    MsgBox(ex.Message)
                End If
            End Try
            ' The refresh flag is set even when the lookup failed.
            ShouldRefresh = True
            Me.UseWaitCursor = False
        Else
            Me.UseWaitCursor = False

        End If

    End Sub

    ''' <summary>
    ''' While inheriting is checked, the computer's own background-scan controls are disabled so
    ''' they cannot be edited.
    ''' </summary>
    Private Sub chkInheritbgScans_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInheritbgScans.CheckedChanged


        If chkInheritbgScans.Checked Then
            chkNoBackgroundScans.Enabled = False
            grpBgScans.Enabled = False
        Else
            chkNoBackgroundScans.Enabled = True
            grpBgScans.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the script list from the subfolders of ScriptsRoot that contain script.xml, and
    ''' creates the root folder if it is missing.
    ''' </summary>
    Private Sub FillScripts()
        cmbScripts.Items.Clear()

        Dim ScriptsSource As String = ScriptsRoot

        If Not System.IO.Directory.Exists(ScriptsSource) Then
            Try
                System.IO.Directory.CreateDirectory(ScriptsSource)
            Catch ex As Exception

            End Try
        End If

        Dim DirInf As System.IO.DirectoryInfo
        Dim Dirs() As System.IO.DirectoryInfo
        Try
            DirInf = New System.IO.DirectoryInfo(ScriptsSource)

            ' If listing fails, Dirs stays Nothing. The call to GetLength below then throws into
            ' the outer Catch, which disables the online script option.
            Dirs = DirInf.GetDirectories()
        Catch ex As Exception

        End Try
        'For each script folder found in the script source folder
        Try


            ' The online option is disabled only when there are no subfolders at all. Subfolders
            ' that lack script.xml leave the checkbox as it was.
            If Dirs.GetLength(0) > 0 Then
                For i As Integer = 0 To UBound(Dirs)
                    'first check to make sure it's a valid scripts folder. It may be junk.
                    Try


                        If System.IO.File.Exists(Dirs(i).FullName & "\" & "script.xml") Then
                            'add the script to the combo box
                            cmbScripts.Items.Add(Dirs(i).Name)
                        End If
                    Catch ex As Exception

                    End Try
                Next
                'after filling the scripts, sort them in acending order
                cmbScripts.Sorted = True
            Else
                chkOnlineScript.Checked = False
                chkOnlineScript.Enabled = False

            End If

        Catch ex As Exception
            chkOnlineScript.Checked = False
            chkOnlineScript.Enabled = False
        End Try


    End Sub
    ''' <summary>
    ''' Ticking the offline email option is undone unless both an SMTP server and a from address are
    ''' set in PS. The Try swallows any late-bound access failure on sender.
    ''' </summary>
    Private Sub chkOfflineEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOfflineEmail.Click
        Try
            If sender.Checked Then
                If PS.SMTPServer = "" Or PS.FromAddress = "" Then
                    MsgBox("To you this feature, you will need to supply email settings in the main program preferences.")
                    sender.checked = False
                End If

            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Same rule as chkOfflineEmail_Click, applied to the online email option.
    ''' </summary>
    Private Sub chkOnlineEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOnlineEmail.Click
        Try
            If sender.Checked Then
                If PS.SMTPServer = "" Or PS.FromAddress = "" Then
                    MsgBox("To you this feature, you will need to supply email settings in the main program preferences.")
                    sender.checked = False

                End If
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' When the object held in NewEntry is disposed, the maintenance list is reloaded so any entry
    ''' it added appears.
    ''' </summary>
    Private Sub NewEntry_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewEntry.Disposed

        FillMaintLogs()

    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
