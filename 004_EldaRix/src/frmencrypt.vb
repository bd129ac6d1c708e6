''' <summary>
''' Encrypts a text with a key through clsGeneral.Encrypt, the program's own encryption of stored
''' passwords, so the result can be pasted into a settings file. The key is what the setting is
''' read with: "vncscan" for the VNC password, the user name for a Windows password.
''' </summary>
Public Class frmencrypt

    Private Sub cmdEncrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEncrypt.Click
        If txtKey.Text = "" Then
            MsgBox("Please enter the key.")
            Exit Sub
        End If
        txtResult.Text = clsGeneral.Encrypt(txtText.Text, txtKey.Text)
        If txtResult.Text = "" Then MsgBox("The text could not be encrypted.")
    End Sub

    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        Try
            If txtResult.Text <> "" Then Clipboard.SetText(txtResult.Text)
        Catch ex As Exception
            DW("frmencrypt copy: " & ex.Message)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
