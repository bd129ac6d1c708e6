''' <summary>
''' Writes a password value into the SOFTWARE\ORL\WinVNC3 key under a remote computer's
''' HKEY_LOCAL_MACHINE, logging progress in txtStatus. SetPass opens the remote hive, creates or
''' opens the key and stores the value, reporting each failure in a message box. WriteLog appends
''' each step as a line and moves the caret past it.
''' </summary>
Public Class frmMassPassReset

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub ResetPasswords(ByVal computers() As String, ByVal Password As String)
        Try
            If CoolStuff.VNCEncryptedPassword(Password) <> "" Then
                If computers.Length > 0 Then
                    Dim x As Integer
                    For x = 0 To UBound(computers)
                    Next
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A registry connection failure is reported and ends the call. A failed write is also
    ''' reported.
    ''' </summary>
    Private Sub SetPass(ByVal Computer As String, ByVal Pass As String)
        Dim oReg As Microsoft.Win32.RegistryKey

        Try
            'Try opening the regstry.
            WriteLog("Connecting to registry on " & Computer & "...")
            ' If connecting fails, the message box is shown and Exit Sub leaves before the write
            ' block, so oReg is always set when the Finally below closes it.
            oReg = Microsoft.Win32.RegistryKey.OpenRemoteBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Computer)
        Catch ex As Exception
            MsgBox("Failed to connect to registry on " & Computer & ". Error was: " & ex.Message)
            Exit Sub
        End Try

        'Now, try writing the password in the key.
        Dim oKey As Microsoft.Win32.RegistryKey = Nothing
        Try
            WriteLog("Writing to HKEY_LOCAL_MACHINE\SOFTWARE\ORL\WinVNC3")
            ' CreateSubKey opens the key when it exists and creates it otherwise, so a computer
            ' without the key still gets the value.
            oKey = oReg.CreateSubKey("SOFTWARE\ORL\WinVNC3")
            oKey.SetValue("Password", Pass)
        Catch ex As Exception
            MsgBox("Failed to write password on " & Computer & ". Error was: " & ex.Message)
        Finally
            ' oKey starts as Nothing, so this check skips closing it when CreateSubKey threw
            ' before assigning it.
            If Not oKey Is Nothing Then oKey.Close()
            oReg.Close()
        End Try
    End Sub

    Private Sub WriteLog(ByVal txt As String)
        Try
            txtStatus.Text += txt + vbCrLf
            ' Placing SelectionStart at the text length puts the caret after the last line
            ' written.
            txtStatus.SelectionStart = Len(txtStatus.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
