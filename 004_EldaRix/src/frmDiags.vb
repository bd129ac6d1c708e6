Public Class frmDiags
    Dim HostName As String
    Dim GroupName As String
    Dim Running As Boolean
    Dim Output As String
    Dim CheckThread As System.Threading.Thread
    Private Sub frmDiags_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CheckForIllegalCrossThreadCalls = False
        
    End Sub


    ''' <summary>
    ''' Only stores and shows the target host and group; nothing is checked until Start is pressed.
    ''' </summary>
    Public Sub CheckComputer(ByVal _HostName As String, ByVal _GroupName As String)
        'This subroutine prepares to check a server and sets up the necessary variables
        HostName = _HostName
        GroupName = _GroupName
        lblRunningOn.Text = HostName & " in the " & GroupName
    End Sub

    Private Sub cmdControl_Click(sender As System.Object, e As System.EventArgs) Handles cmdControl.Click
        ' The one button toggles: while Running it stops the thread and restores the Start
        ' caption, otherwise it starts a new check thread.
        If Running = True Then StopChecks() : Exit Sub
        StartChecks()
        
    End Sub

    Private Sub StartChecks()
        Running = True
        cmdControl.Text = "&Stop"
        CheckThread = New System.Threading.Thread(AddressOf CheckProcess)
        CheckThread.Start()
    End Sub

    Private Sub StopChecks()
        Running = False
        cmdControl.Text = "&Start"
        CheckThread.Abort()

    End Sub

    Private Sub CheckProcess()
        AppendOutput(PingHost())
        Running = False
        Try
            txtOutput.Text = Output
            lblStatus.Text = "Idle..."
            cmdControl.Text = "&Start"
        Catch ex As ObjectDisposedException
            ' The window was closed during the check.
        End Try
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub AppendOutput(ByVal Text As String)
        ' Output starts as Nothing, which VB treats as equal to an empty string, so the first text
        ' is stored alone and later ones follow a dashed separator.
        If Output <> "" Then
            Output &= vbNewLine & "------------------------------------------------" & vbNewLine & Text
            Exit Sub
        End If

        Output = Text
    End Sub

    Private Function PingHost() As String
        'This function pings the HostName server
        Dim _PingBack As String
        _PingBack = ""
        lblStatus.Text = "Pinging " & HostName

        Try
            If My.Computer.Network.Ping(HostName, 1000) = True Then
                'The Ping Was successful
                _PingBack = HostName & " replied to the PING"
            Else
                'The ping failed
                _PingBack = HostName & " PING failed after 1000ms.  Please make sure that the firewall is turned off."
            End If
        Catch ex As Exception
            ' A name that resolves nowhere throws; the check ends as failed instead of the program.
            _PingBack = HostName & " PING failed: " & ex.Message
        End Try
        Return _PingBack
    End Function
End Class
