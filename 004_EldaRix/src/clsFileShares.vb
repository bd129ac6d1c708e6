''' <summary>
''' Simple class for opening a network share.  Look for 
''' dots "..." in front of a computer name for network
''' shares.
''' </summary>
Public Class clsFileShares
    Public Path As String
    Public Args As String
    Public Sub Open()
        Dim thrGO As New System.Threading.Thread(AddressOf Go)
        thrGO.Start()
    End Sub

    Private Sub Go()
        Try
            Process.Start(Path, Args)
        Catch ex As Exception
            ' Shown on the main window's thread, not this worker's.
            Application.OpenForms.OfType(Of frmMain)().First().BeginInvoke(New Action(Sub() MsgBox("Could not connect to: " & vbCrLf & Path & " " & Args)))
        End Try
    End Sub

End Class
