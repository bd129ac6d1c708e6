Imports System.IO

''' <summary>
''' Lists the VNC deployment profiles (the folders under PS.ProfilePath) and opens the chosen one,
''' or a new one, in the deployment editor. The list is read again when an editor closes.
''' </summary>
Public Class frmSelectProfile

    Private Sub frmSelectProfile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        FillProfiles()
    End Sub

    Private Sub FillProfiles()
        lstProfiles.Items.Clear()
        Try
            ' The profile root is created on first use, as frmDeployVNC does.
            If Not Directory.Exists(PS.ProfilePath) Then Directory.CreateDirectory(PS.ProfilePath)
            For Each Profile As DirectoryInfo In New DirectoryInfo(PS.ProfilePath).GetDirectories
                lstProfiles.Items.Add(Profile.Name)
            Next
        Catch ex As Exception
            MsgBox("Failed to read the profiles directory.  The error was: " & ex.Message)
            DW(ex.ToString)
        End Try
        If lstProfiles.Items.Count > 0 Then lstProfiles.SelectedIndex = 0
        cmdEdit.Enabled = lstProfiles.Items.Count > 0
    End Sub

    Private Sub OpenEditor(ByVal ProfileName As String)
        Dim f As New frmDeployEditor(ProfileName)
        AddHandler f.FormClosed, Sub() FillProfiles()
        f.Show()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If lstProfiles.SelectedItem IsNot Nothing Then OpenEditor(lstProfiles.SelectedItem.ToString)
    End Sub

    Private Sub lstProfiles_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstProfiles.DoubleClick
        cmdEdit.PerformClick()
    End Sub

    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        OpenEditor("")
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
