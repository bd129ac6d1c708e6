''' <summary>
''' Starts or stops the VNC service on one host and shows how it went. The work is frmMassRestart's
''' (its StartService/StopService for a list of hosts, run here for one host on a hidden instance);
''' this window is visible while it runs and closes itself when it is done, so callers can wait on
''' Visible.
''' </summary>
Public Class frmRemoteStart

    ' How long to wait for frmMassRestart's "Done" before giving up.
    Private Const WaitSeconds As Integer = 120

    Public Sub StartService(ByVal Computer As String)
        RunJob(Computer, True)
    End Sub

    Public Sub StopService(ByVal Computer As String)
        RunJob(Computer, False)
    End Sub

    Private Sub RunJob(ByVal Computer As String, ByVal StartIt As Boolean)
        lblStatus.Text = If(StartIt, "Starting", "Stopping") & " the VNC service on " & Computer & "..."
        lstLog.Items.Clear()
        If Not Me.Visible Then Me.Show()
        Me.Refresh()
        DW(lblStatus.Text)
        Dim Worker As frmMassRestart = Nothing
        Try
            Worker = New frmMassRestart
            If StartIt Then
                Worker.StartService(New String() {Computer})
            Else
                Worker.StopService(New String() {Computer})
            End If
            ' frmMassRestart's worker thread logs to its list and ends with "Done".
            Dim Until As Date = Now.AddSeconds(WaitSeconds)
            Dim Shown As Integer = 0
            Do
                Application.DoEvents()
                Threading.Thread.Sleep(50)
                Dim Lines As New List(Of String)
                Try
                    For i As Integer = Shown To Worker.lstLog.Items.Count - 1
                        Lines.Add(Worker.lstLog.Items(i).Text)
                    Next
                Catch ex As Exception
                End Try
                For Each l As String In Lines
                    lstLog.Items.Add(l)
                    DW("frmRemoteStart: " & l)
                    Shown += 1
                Next
                If Lines.Count > 0 AndAlso Lines(Lines.Count - 1) = "Done" Then Exit Do
                If Now > Until Then
                    lstLog.Items.Add("No answer from " & Computer & " after " & WaitSeconds & " seconds")
                    Exit Do
                End If
            Loop
        Catch ex As Exception
            DW("frmRemoteStart " & Computer & ": " & ex.ToString)
            lstLog.Items.Add("Could not control the service on " & Computer & ": " & ex.Message)
        Finally
            If Worker IsNot Nothing Then Worker.Dispose()
        End Try
        lblStatus.Text = "Finished with " & Computer
        Me.Refresh()
        Me.Close()
    End Sub
End Class
