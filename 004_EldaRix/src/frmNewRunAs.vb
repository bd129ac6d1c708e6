''' <summary>
''' Dialog that collects a name and a password typed twice; OK is enabled only while all fields are
''' filled and the passwords match, and the caller reads the choice from DialogResult.
''' </summary>
Public Class frmNewRunAs
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtPassword_TextChanged(sender As Object, e As EventArgs) Handles txtPassword.TextChanged, txtPassword2.TextChanged, txtName.TextChanged
        ' Runs after any edit to the three boxes, so matching passwords "ab" and "ab" with an
        ' empty name still leave OK disabled.
        If txtPassword.Text <> "" And txtPassword2.Text <> "" And txtPassword.Text = txtPassword2.Text And txtName.Text <> "" Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
        End If
    End Sub
End Class
