Imports System.ComponentModel

''' <summary>
''' Finds the computers a user is logged on to: clsUserSearcher looks through the last user
''' stored for every computer of every group. The search runs in the background while the window
''' shows its progress, then lists computer, address and group.
''' </summary>
Public Class frmSearchingForUser

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        If Trim(txtUserName.Text) = "" Or Worker.IsBusy Then Exit Sub
        lstResults.Items.Clear()
        lblStatus.Text = "Searching for " & Trim(txtUserName.Text) & "..."
        ProgressBar1.Style = ProgressBarStyle.Marquee
        ProgressBar1.Visible = True
        cmdSearch.Enabled = False
        Worker.RunWorkerAsync(Trim(txtUserName.Text))
    End Sub

    Private Sub Worker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles Worker.DoWork
        Dim Searcher As New clsUserSearcher(CStr(e.Argument))
        e.Result = Searcher.FindNow
    End Sub

    Private Sub Worker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles Worker.RunWorkerCompleted
        Try
            ProgressBar1.Visible = False
            cmdSearch.Enabled = True
            If e.Error IsNot Nothing Then
                DW("Error searching for a user: " & e.Error.ToString)
                lblStatus.Text = "The search failed: " & e.Error.Message
                Exit Sub
            End If
            Dim Found As ArrayList = CType(e.Result, ArrayList)
            For Each u As clsUserSearcher.UserInfo In Found
                Dim itm As New ListViewItem(u.HostName)
                itm.SubItems.Add(gComputer.IPAddress(u.HostName, u.GroupName))
                itm.SubItems.Add(u.GroupName)
                lstResults.Items.Add(itm)
            Next
            lblStatus.Text = Found.Count & " computers found."
        Catch ex As Exception
            DW("Error listing the user search: " & ex.ToString)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
