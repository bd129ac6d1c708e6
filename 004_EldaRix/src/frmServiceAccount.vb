''' <summary>
''' Asks for the service account: the Windows user (DOMAIN\user) and password the program acts
''' with on remote computers where a group or computer has none of its own. Saved in PS as
''' frmOptions does (WindowsUserName, WindowsPassword encrypted with the user name as key), which
''' is what frmMain's CheckserviceAccount looks for. "Don't ask again" sets
''' PS.IgnoreNoServiceAccount.
''' </summary>
Public Class frmServiceAccount

    Private Sub frmServiceAccount_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            txtUserName.Text = PS.WindowsUserName
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim User As String = Trim(txtUserName.Text)
        If User = "" Then
            MsgBox("Please enter the user name, as DOMAIN\user for a domain account.")
            Exit Sub
        End If
        If txtPassword.Text <> txtConfirm.Text Then
            MsgBox("The passwords do not match.")
            Exit Sub
        End If
        Try
            PS.WindowsUserName = User
            PS.WindowsPassword = Encrypt(txtPassword.Text, User)
            DW("Service account set to " & User)
        Catch ex As Exception
            DW("frmServiceAccount save: " & ex.ToString)
            MsgBox("The service account could not be saved: " & ex.Message)
            Exit Sub
        End Try
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            If chkDontAsk.Checked Then PS.IgnoreNoServiceAccount = True
        Catch ex As Exception
        End Try
        Me.Close()
    End Sub
End Class
