''' <summary>
''' The "set passwords" wizard: page 1 sets the default VNC logon (a VNC password, or a Windows
''' logon name and password for VNC servers that use MS logon), page 2 the default Windows account.
''' These are the program-wide values (PS) used where a group or computer has none of its own,
''' stored as frmOptions stores them: PS.Password encrypted with "vncscan", the MS logon and
''' Windows passwords encrypted with their user names.
''' </summary>
Public Class frmWizard

    Private Page As Integer = 0

    Private Sub frmWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            txtVNCPassword.Text = Decrypt(PS.Password, "vncscan")
            txtVNCConfirm.Text = txtVNCPassword.Text
            optMSLogon.Checked = PS.UseWindowsLogon
            optVNCPassword.Checked = Not PS.UseWindowsLogon
            txtMSName.Text = PS.msLoginName
            If PS.msLoginName <> "" Then txtMSPassword.Text = Decrypt(PS.msLoginPassword, PS.msLoginName)
            txtWinUser.Text = PS.WindowsUserName
            If PS.WindowsUserName <> "" Then txtWinPassword.Text = Decrypt(PS.WindowsPassword, PS.WindowsUserName)
            txtWinConfirm.Text = txtWinPassword.Text
        Catch ex As Exception
            DW("frmWizard load: " & ex.Message)
        End Try
        ShowPage(0)
    End Sub

    Private Sub ShowPage(ByVal p As Integer)
        Page = p
        pnlVNC.Visible = (p = 0)
        pnlWindows.Visible = (p = 1)
        cmdBack.Enabled = (p > 0)
        cmdNext.Text = If(p = 1, "Finish", "Next >")
    End Sub

    Private Sub opt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optVNCPassword.CheckedChanged, optMSLogon.CheckedChanged
        txtVNCPassword.Enabled = optVNCPassword.Checked
        txtVNCConfirm.Enabled = optVNCPassword.Checked
        txtMSName.Enabled = optMSLogon.Checked
        txtMSPassword.Enabled = optMSLogon.Checked
    End Sub

    Private Function PageOK() As Boolean
        If Page = 0 Then
            If optVNCPassword.Checked And txtVNCPassword.Text <> txtVNCConfirm.Text Then
                MsgBox("The VNC passwords do not match.")
                Return False
            End If
            If optMSLogon.Checked And Trim(txtMSName.Text) = "" Then
                MsgBox("Please enter the logon name for VNC.")
                Return False
            End If
        Else
            If txtWinPassword.Text <> txtWinConfirm.Text Then
                MsgBox("The Windows passwords do not match.")
                Return False
            End If
        End If
        Return True
    End Function

    Private Sub SavePasswords()
        If optVNCPassword.Checked Then
            PS.UseWindowsLogon = False
            PS.Password = If(txtVNCPassword.Text = "", "", Encrypt(txtVNCPassword.Text, "vncscan"))
        Else
            Dim Name As String = Trim(txtMSName.Text)
            PS.UseWindowsLogon = True
            PS.msLoginName = Name
            PS.msLoginPassword = Encrypt(txtMSPassword.Text, Name)
        End If
        Dim User As String = Trim(txtWinUser.Text)
        If User = "" Then
            PS.WindowsUserName = ""
            PS.WindowsPassword = ""
        Else
            PS.WindowsUserName = User
            PS.WindowsPassword = Encrypt(txtWinPassword.Text, User)
        End If
        DW("Default passwords set by the wizard")
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If Not PageOK() Then Exit Sub
        If Page = 0 Then
            ShowPage(1)
            Exit Sub
        End If
        Try
            SavePasswords()
        Catch ex As Exception
            DW("frmWizard save: " & ex.ToString)
            MsgBox("The passwords could not be saved: " & ex.Message)
            Exit Sub
        End Try
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        If Page > 0 Then ShowPage(Page - 1)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
