''' <summary>
''' Handlers of frmMain's menu items and events that had none: the import screens of the Tools
''' menu and what happens when they close, the VNC scale choice, the scaled VNC connect, the
''' VNC password, diagnostics and services items of the computer menu, the company manager and
''' passbook, registration, the search window's result, the one-shot connect wait, and the
''' stop of the timers and the background scan when the window closes.
''' </summary>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Imports"
    Private Sub Tools1_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tools1_1.Click
        ImportCSV = New frmImportCSV
        ImportCSV.Show()
    End Sub

    Private Sub Tools1_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tools1_2.Click
        ImportTab = New frmImportTSV
        ImportTab.Show()
    End Sub

    Private Sub Tools1_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tools1_4.Click, FromGroupsxmlFileToolStripMenuItem.Click
        ImportFromVNC = New frmImportWizard
        ImportFromVNC.Show()
    End Sub

    ''' <summary>
    ''' The imports add groups and computers, so the groups are read again and the list refreshed.
    ''' The CSV and tab imports close themselves from their worker thread, so the work is handed
    ''' to the window's own thread.
    ''' </summary>
    Private Sub ImportForm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportAD.Closed, ImportCSV.Closed, ImportFromVNC.Closed, ImportTab.Closed
        If Me.InvokeRequired Then
            Me.BeginInvoke(New EventHandler(AddressOf ImportForm_Closed), sender, e)
            Exit Sub
        End If
        Try
            FillScanNames()
        Catch ex As Exception
            DW("Refilling the groups after an import: " & ex.ToString)
        End Try
        ShouldRefresh = True
    End Sub
#End Region

#Region "Tools"
    Private Sub Tools7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tools7.Click
        Dim Companies As New frmCompanyManager
        Companies.Show()
    End Sub

    Private Sub Tools8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tools8.Click
        Dim PassBook As New frmAuth
        PassBook.Show()
    End Sub

    Private Sub Help1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help1.Click
        Dim Register As New frmRegister
        Register.Show()
    End Sub
#End Region

#Region "Computer menu"
    ''' <summary>
    ''' The VNC password wizard gets the selection as its sibling, the Windows password wizard,
    ''' does.
    ''' </summary>
    Private Sub Clients1_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clients1_6.Click
        CheckForServiceAccount()
        Dim SelComputers() As String
        Try
            SelComputers = GetSelectedComputers(True)
        Catch
            Exit Sub
        End Try
        Dim oFrm As New frmVNCPasswordWizard(New ArrayList(If(SelComputers, New String() {})))
        oFrm.Show()
    End Sub

    ''' <summary>
    ''' Diagnostics of the first selected computer, by its stored address where it or its group
    ''' connects by IP, as GetSelectedComputers gives it; the checks start from the form's own button.
    ''' </summary>
    Private Sub Clients1_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clients1_7.Click
        If lstClients.SelectedItems.Count < 1 Then Exit Sub
        Dim Diags As New frmDiags
        Diags.CheckComputer(GetSelectedComputers(False)(0), SelectedGroup)
        Diags.Show()
    End Sub

    ''' <summary>
    ''' The services console of each selected computer, opened as Clients9 opens Computer
    ''' Management.
    ''' </summary>
    Private Sub Clients2_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clients2_2.Click
        CheckForServiceAccount()
        Try
            Dim IPs() As String = GetSelectedComputers(True)
            Dim sspath As String = System.Environment.SystemDirectory & "\services.msc"
            For I As Integer = 0 To UBound(IPs)
                If IPs(I) <> "" Then
                    DW("mmc.exe " & sspath & " /computer=" & IPs(I))
                    Process.Start("mmc.exe", Chr(34) & sspath & Chr(34) & " /computer=" & IPs(I))
                End If
            Next
        Catch ex As Exception
            DW("Services console: " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The viewer at the thumbnail scale (PS.ThumbnailSize), the path ConnectToVNC keeps for it.
    ''' </summary>
    Private Sub Clients3_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clients3_3.Click
        If RightTab.SelectedTabIndex <> 0 Then Exit Sub
        ConnectToVNC(False, True)
        Try
            lstClients.SelectedItems(0).SubItems(8).Text = Now.ToShortDateString & " " & Now.ToShortTimeString
        Catch
        End Try
    End Sub
#End Region

#Region "View"
    ''' <summary>
    ''' The viewer reads the last checked scale item, so only the one clicked stays checked
    ''' (clicking it again clears it: no scale).
    ''' </summary>
    Private Sub mnuScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu11.Click, mnu12.Click, mnu13.Click, mnu14.Click
        For Each itm As ToolStripMenuItem In New ToolStripMenuItem() {mnu11, mnu12, mnu13, mnu14}
            If itm IsNot sender Then itm.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' RDP sessions fill their tab (Dock Fill, smart sizing), so a new size needs no work here.
    ''' </summary>
    Private Sub RightTab_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RightTab.SizeChanged
    End Sub
#End Region

#Region "Search and connect"
    ''' <summary>
    ''' "Go to" shows the computer in its group; "Connect VNC" also connects to it.
    ''' </summary>
    Private Sub SearchResultsForm_SelectedComputer(ByVal Computername As String, ByVal Groupname As String, ByVal Connect As Boolean) Handles SearchResultsForm.SelectedComputer
        tbGotoComputer(Computername, Groupname)
        If Connect Then TnConnect(Computername, Groupname)
    End Sub

    ''' <summary>
    ''' The connect path waits while this timer is enabled: one tick ends the wait.
    ''' </summary>
    Private Sub ConnectTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles ConnectTimer.Elapsed
        ConnectTimer.Stop()
    End Sub
#End Region

    ''' <summary>
    ''' Called when the window closes: no timer fires and no scan runs against a closed window.
    ''' </summary>
    Private Sub StopBackgroundWork()
        For Each t As System.Timers.Timer In New System.Timers.Timer() {tmScan, tmReg, RefreshTimer, CleanTempTimer, BackupTimer, UpdateChecker, thServiceAccount, ConnectTimer}
            Try
                If t IsNot Nothing Then t.Stop()
            Catch ex As Exception
            End Try
        Next
        Try
            tmrClock.Stop()
            If BackgroundScannerThread IsNot Nothing AndAlso BackgroundScannerThread.IsAlive Then
                DW("Stopping the background scan")
                BackgroundScannerThread.Abort()
            End If
            IsbgScanning = False
        Catch ex As Exception
            DW("Stopping the background scan: " & ex.ToString)
        End Try
    End Sub

End Class
