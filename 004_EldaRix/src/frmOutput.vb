''' <summary>
''' Shows output text fed in by its owner and reports user actions back through events rather than
''' acting on them itself. Keystrokes and the kill button are only forwarded to listeners, while
''' saving writes the visible lines to a chosen file and then opens that file in Notepad.
''' </summary>
Public Class frmOutput
    Public Event KillScript()
    Public Event ReturnText(ByVal text As Char)
    Private Sub txtOutput_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOutput.KeyPress
        ' Each key typed in the box is passed on as a single character, whatever it is.
        RaiseEvent ReturnText(e.KeyChar)
    End Sub

    Private Sub txtOutput_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtOutput.TextChanged

    End Sub

    Public Sub AddLine(ByVal txt As String)
        txtOutput.AppendText(txt)
        ' Scrolling to the caret after appending keeps the newest output in view.
        txtOutput.ScrollToCaret()
    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdKill_Click(sender As System.Object, e As System.EventArgs) Handles cmdKill.Click
        ' Nothing is stopped here; any listener must handle the event.
        RaiseEvent KillScript()

    End Sub

    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        'This is meant to save the output of the deployment.
        Dim sfd As New SaveFileDialog()
        Try
            sfd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            sfd.DefaultExt = ".txt"
            sfd.ShowDialog()
            Dim fname As String = sfd.FileName
            ' Cancelling the dialog leaves FileName empty, so nothing is written.
            If fname = "" Then Exit Sub

            Try
                ' False makes the writer overwrite an existing file instead of appending to it.
                Using sw As System.IO.StreamWriter = New System.IO.StreamWriter(fname, False)
                For x = 0 To txtOutput.Lines.Length - 1
                    sw.WriteLine(txtOutput.Lines(x))
                Next
                sw.Flush()
                sw.Close()
                End Using
            Catch ex As Exception
                MessageBox.Show("The output could not be saved: " & ex.Message, "Save", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            ' Runs only when writing succeeded, since the inner Catch leaves the sub on an error.
            Shell("notepad.exe """ & fname & """", AppWinStyle.MinimizedFocus)
        Catch ex As Exception
        End Try
    End Sub
End Class
