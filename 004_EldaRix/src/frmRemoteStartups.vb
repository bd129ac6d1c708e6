Imports Microsoft.Win32

''' <summary>
''' The programs a computer starts at logon: the values of its machine Run keys, read over the
''' remote registry after authenticating with the credentials stored for it, with removing one.
''' </summary>
Public Class frmRemoteStartups
    Private Shared ReadOnly RunKeys() As String = {"SOFTWARE\Microsoft\Windows\CurrentVersion\Run", "SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnce", "SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Run", "SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\RunOnce"}

    Public Property Address As String
        Get
            Return txtAddress.Text
        End Get
        Set(ByVal value As String)
            txtAddress.Text = value
        End Set
    End Property

    Private Sub frmRemoteStartups_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Address <> "" Then LoadStartups()
    End Sub

    Private Sub LoadStartups()
        lstStartups.Items.Clear()
        If Address = "" Then Exit Sub
        Me.Text = "Startup programs on " & Address
        lblStatus.Text = "Reading " & Address & "..."
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Try
            GlobalAuth(Address, SelectedGroup)
            Dim rk As RegistryKey = RegistryKey.OpenRemoteBaseKey(RegistryHive.LocalMachine, Address)
            For Each KeyName As String In RunKeys
                Dim Run As RegistryKey = rk.OpenSubKey(KeyName, False)
                If Run Is Nothing Then Continue For
                For Each ValueName As String In Run.GetValueNames
                    Dim itm As New ListViewItem(ValueName)
                    itm.SubItems.Add(CStr(Run.GetValue(ValueName, "")))
                    itm.SubItems.Add(KeyName)
                    lstStartups.Items.Add(itm)
                Next
                Run.Close()
            Next
            rk.Close()
            lblStatus.Text = lstStartups.Items.Count & " startup programs on " & Address
        Catch ex As Exception
            lblStatus.Text = "Could not read the registry of " & Address & ": " & ex.Message
            DW("frmRemoteStartups " & Address & ": " & ex.ToString)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        LoadStartups()
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        If lstStartups.SelectedItems.Count = 0 Then Exit Sub
        Dim itm As ListViewItem = lstStartups.SelectedItems(0)
        If MsgBox("Remove " & itm.Text & " from the programs " & Address & " starts?", MsgBoxStyle.YesNo, "Remove Startup Program") <> MsgBoxResult.Yes Then Exit Sub
        Try
            Dim rk As RegistryKey = RegistryKey.OpenRemoteBaseKey(RegistryHive.LocalMachine, Address)
            Dim Run As RegistryKey = rk.OpenSubKey(itm.SubItems(2).Text, True)
            Run.DeleteValue(itm.Text)
            Run.Close()
            rk.Close()
            DW("Removed startup program " & itm.Text & " from " & Address)
            lstStartups.Items.Remove(itm)
            lblStatus.Text = "Removed " & itm.Text
        Catch ex As Exception
            lblStatus.Text = "Could not remove " & itm.Text & ": " & ex.Message
            DW("frmRemoteStartups " & Address & ": " & ex.ToString)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
