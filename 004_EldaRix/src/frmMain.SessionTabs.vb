' Handles the tab strip, tab chooser, live log and client-list events of the main form. Closing a
' tab either hands thumbnail tabs to CloseThumbnailTab or closes the SelrolioRDP session on the
' tab. The chooser events change the shared LastTabs list and then persist it with SaveTabs, and
' OK also calls ReconnectRDPTabs. Log lines from any thread end up in txtLog, and terminal-tab
' requests are passed on to the custom command and remote script runners. Most handlers swallow
' their exceptions so that a failing event leaves the form running.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Structure VNCLogin
        Dim UseMsLogin As Boolean
        Dim Username As String
        Dim Password As String
        Dim MSLoginDSM As String
    End Structure

#Region "Thumbnail code"
#End Region

    ''' <summary>
    ''' Thumbnail tabs are marked by the tooltip "thumbnails" and closed by their text. Other tabs,
    ''' except "Managed List", carry a SelrolioRDP as the first control of their attached control.
    ''' This handler reads the selected tab, not the tab in e.
    ''' </summary>
    Private Sub RightTab_TabItemClose(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.TabStripActionEventArgs) Handles RightTab.TabItemClose
        'Remove connection information from tab.
        Try
            ' The tooltip comparison is exact and case-sensitive, so any other tooltip text sends
            ' the tab down the session branch.
            If RightTab.SelectedTab.Tooltip = "thumbnails" Then
                CloseThumbnailTab(RightTab.SelectedTab.Text)
            Else
                'not thumbnails
                If RightTab.SelectedTab.Text <> "Managed List" Then
                    DW("Attempting to close tab from RightTab_TabItemClose")
                    ' An empty HostName is only logged and close is not called. If the tab has no
                    ' controls, or its first control is not a SelrolioRDP, the cast throws and the
                    ' Catch below ends the attempt silently.
                    If CType(RightTab.SelectedTab.AttachedControl.Controls(0), RDPNew.SelrolioRDP).HostName <> "" Then
                        DW("Tab HostName = " & CType(RightTab.SelectedTab.AttachedControl.Controls(0), RDPNew.SelrolioRDP).HostName)
                        CType(RightTab.SelectedTab.AttachedControl.Controls(0), RDPNew.SelrolioRDP).close()
                    Else
                        DW("There was no host name on the tab to close " & RightTab.SelectedTab.Text)
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
        ' This runs outside the Try, so the strip's layout is recalculated even when closing the
        ' tab failed.
        RightTab.RecalcLayout()
    End Sub

    Private Sub RightTab_TabMoved(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.TabStripTabMovedEventArgs) Handles RightTab.TabMoved
        Dim i As Integer
        i = e.NewIndex
        i.ToString()
    End Sub

    Private Sub cmdEcentViewer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEcentViewer.Click
        CheckForServiceAccount()
        Try
            ' With nothing selected nothing starts. Each non-empty name from GetSelectedComputers
            ' is passed to eventvwr.exe as its argument, so one viewer window opens per computer.
            If lstClients.SelectedItems.Count > 0 Then
                Dim Computers() As String
                Computers = GetSelectedComputers(False)
                For Each d As String In Computers
                    If d <> "" Then Process.Start("eventvwr.exe", d)
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TabChooser_DeleteTabs(ByVal DelTabs As clsOpenTabs) Handles TabChooser.DeleteTabs
        Try
            If DelTabs.Computers.Count > 0 Then
                ' Each removal has its own Try, so a computer that fails to be removed does not
                ' stop the others. SaveTabs then runs once after the loop, and only when the list
                ' had entries.
                For Each c As clsOpenTabs.clsTabType In DelTabs.Computers
                    Try
                        LastTabs.RemoveComputer(c.ComputerName, c.GroupName)
                    Catch ex As Exception

                    End Try

                Next
                SaveTabs()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Public Sub TabChooser_DeleteAllTabs() Handles TabChooser.DeleteAllTabs
        Try
            ' A fresh clsOpenTabs replaces the old list, and SaveTabs then persists the empty
            ' list.
            LastTabs = New clsOpenTabs
            SaveTabs()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub TabChooser_OK_selected(ByVal SelTabs As clsOpenTabs) Handles TabChooser.OK_selected
        LastTabs = SelTabs
        ' The chosen set is saved before ReconnectRDPTabs runs, so it stays stored even if
        ' reconnecting throws.
        SaveTabs()
        ReconnectRDPTabs()
    End Sub


#Region "Livelog"


    Private Sub LiveLog_LogChanged(ByVal ChangedLine As String) Handles LiveLog.LogChanged
        Try
            ' Worker threads (remote runs, scans) log too; the text box is written on its own thread.
            If txtLog.InvokeRequired Then
                ' BeginInvoke queues this same handler on the UI thread with the same line and
                ' does not wait. On that second pass InvokeRequired is false, so the write happens
                ' there.
                txtLog.BeginInvoke(New Action(Of String)(AddressOf LiveLog_LogChanged), ChangedLine)
                Exit Sub
            End If
            'Writes text to the live log text box inside the docking window.
            If txtLog.Lines.Length > 300 Then txtLog.Text = ""
            ' When the box passes 300 lines it is cleared whole rather than trimmed. For example,
            ' at 301 lines the next entry leaves the box holding only that entry.
            txtLog.Text += ChangedLine + vbNewLine
            ' Selecting at the end of the text and scrolling to the caret keeps the newest entry
            ' in view.
            txtLog.Select(txtLog.TextLength, 1)
            txtLog.ScrollToCaret()
        Catch ex As Exception

        End Try
    End Sub
#End Region


    Private Sub LogPanel_ExpandedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles LogPanel.ExpandedChanged
        PS.LogVisible = e.NewExpandedValue
    End Sub

    Private Sub txtLog_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles txtLog.LinkClicked
        ' The link text goes straight to Process.Start, so the shell opens it with its default
        ' handler.
        Diagnostics.Process.Start(e.LinkText)
    End Sub


    Private Sub rExec_OutPut(ByVal text As String) Handles rExec.OutPut
        LiveLog.WriteEntry(text)
    End Sub
    Private Sub TermTab_ExecuteCommand(ByVal ComputerName As String, ByVal group As String, ByVal CommandName As String) Handles TermTab.ExecuteCommand
        RunCustomCommand(CommandName, ComputerName, group)
    End Sub

    Private Sub TermTab_Executescript(ByVal ComputerName As String, ByVal group As String, ByVal ScriptName As String) Handles TermTab.Executescript
        Try
            Dim vs As VNCScanSettings.ClientSettings
            vs = New VNCScanSettings.ClientSettings
            ' Only the target address changes here. The computer's own name is always the first
            ' argument, and the stored IP from ClientSettings is used only when ShouldUseIP says
            ' so.
            If vs.ShouldUseIP(ComputerName, group) Then
                RemotescriptByName(ComputerName, vs.IPAddress(ComputerName, group), group, ScriptName)
            Else
                RemotescriptByName(ComputerName, ComputerName, group, ScriptName)
            End If
        Catch ex As Exception

        End Try
    End Sub

    'Structures used to import Active Directory
    Public Structure ADImportType
        Dim Computername As String
        Dim IPAddress As String
        Dim Description As String
    End Structure
    Private Sub ScanningStatus_BgUpdate(group As String, HostName As String, VNC As Boolean, RDP As Boolean, Ping As Boolean, Comments As String) Handles ScanningStatus.BgUpdate
    End Sub

    Private Sub GroupPropertiesForm_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupPropertiesForm.Closed
        FillScanNames()
    End Sub

    Private Sub GroupsTree_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GroupsTree.MouseUp
        Try
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                Dim n As New TreeNode
                ' GetNodeAt returns Nothing when the click lands on empty space. Reading Text then
                ' throws, the Catch absorbs it, and ClickedNode keeps its previous value.
                n = GroupsTree.GetNodeAt(e.X, e.Y)
                ClickedNode = n.Text
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub HideComputers0ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideComputers0ToolStripMenuItem.Click
        Try
            Dim deletables As New ArrayList
            deletables = SelectedComputers(False)

            Dim c As Object

            ' The Try wraps the whole loop, so one failing HideComputer call skips the computers
            ' after it. RefreshClients below still runs.
            For Each c In deletables
                Dim pc As lComputer = CType(c, lComputer)
                gComputer.HideComputer(pc.HostName, SelectedGroup) = True
            Next
        Catch ex As Exception

        End Try

        RefreshClients()
    End Sub

    Private Sub ShowHiddenDevicesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowHiddenDevicesToolStripMenuItem.Click
        RefreshClients()
    End Sub

    Private Sub TermTab_Closing(ComputerName As String, Address As String, GroupName As String) Handles TermTab.Closing
    End Sub

    Private Sub RightTab_Click(sender As Object, e As EventArgs) Handles RightTab.Click
    End Sub
End Class
