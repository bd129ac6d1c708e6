Public Class frmVNCPass


    Private Sub TaskItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        ' An empty password writes no file.
        If txtPlainText.Text = "" Then

        Else
            Try
                Dim strEdText As String
                strEdText = strEncPass(txtPlainText.Text, True)
                ' This creates or overwrites the file. A bad path throws and is shown below.
                Dim objWrite As New System.IO.StreamWriter(txtNewReg.Text)
                ' Write to a file
                Dim strwrt As String
                ' REGEDIT4 marks the older import format. Lines end in CR LF, and each key block
                ' ends with a blank line.
                strwrt = "REGEDIT4" & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                ' Every key gets the same "hex:" value, so strEncPass must return comma-separated
                ' byte pairs.
                strwrt = strwrt & "[HKEY_LOCAL_MACHINE\Software\orl\winvnc3]" & Chr(13) & Chr(10) & Chr(34) & "Password" & Chr(34) & "=hex:" & strEdText & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                strwrt = strwrt & "[HKEY_LOCAL_MACHINE\Software\orl\winvnc3\default]" & Chr(13) & Chr(10) & Chr(34) & "Password" & Chr(34) & "=hex:" & strEdText & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                strwrt = strwrt & "[HKEY_LOCAL_MACHINE\Software\RealVNC\winvnc4]" & Chr(13) & Chr(10) & Chr(34) & "Password" & Chr(34) & "=hex:" & strEdText & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                strwrt = strwrt & "[HKEY_CURRENT_USER\Software\ORL\WinVNC3]" & Chr(13) & Chr(10) & Chr(34) & "Password" & Chr(34) & "=hex:" & strEdText & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                strwrt = strwrt & "[HKEY_CURRENT_USER\Software\RealVNC\winvnc4]" & Chr(13) & Chr(10) & Chr(34) & "Password" & Chr(34) & "=hex:" & strEdText & Chr(13) & Chr(10) & Chr(13) & Chr(10)

                objWrite.Write(strwrt)
                ' Close flushes the text to disk before Notepad opens the file.
                objWrite.Close()
                System.Diagnostics.Process.Start("notepad.exe", txtNewReg.Text)

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        End If

    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        dlgSave.ShowDialog()
        Try
            txtNewReg.Text = dlgSave.FileName
        Catch ex As Exception

        End Try

    End Sub

End Class
