Imports System.IO

''' <summary>
''' Loads, edits and saves a computer's hosts file over its admin share
''' (\\computer\admin$\system32\drivers\etc\hosts), after authenticating with the credentials
''' stored for it.
''' </summary>
Public Class frmHostFileEditor
    Private HostsFile As String = ""

    Public Sub OpenFile(ByVal Computer As String)
        Me.Text = "Hosts file of " & Computer
        HostsFile = "\\" & Computer & "\admin$\system32\drivers\etc\hosts"
        cmdSave.Enabled = False
        Try
            GlobalAuth(Computer, SelectedGroup)
            txtHosts.Text = File.ReadAllText(HostsFile, System.Text.Encoding.Default)
            txtHosts.Select(0, 0)
            cmdSave.Enabled = True
            lblStatus.Text = HostsFile
        Catch ex As Exception
            lblStatus.Text = "Could not open " & HostsFile & ": " & ex.Message
            DW("frmHostFileEditor: " & ex.ToString)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            File.WriteAllText(HostsFile, txtHosts.Text, System.Text.Encoding.Default)
            lblStatus.Text = "Saved " & HostsFile & " at " & Now.ToShortTimeString
            DW("Saved " & HostsFile)
        Catch ex As Exception
            lblStatus.Text = "Could not save " & HostsFile & ": " & ex.Message
            DW("frmHostFileEditor: " & ex.ToString)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
