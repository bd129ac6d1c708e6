' Stops, starts or restarts the WinVNC Windows service on a list of machines and logs each outcome
' as a colored line in lstLog. Each public entry point stores the list in Computers and starts one
' background thread that walks it. For each machine, TryStop or TryStart opens a
' ServiceController, acts only when the service is not already in the target state, and reports
' through Addtext. A restart waits for the one-second tmStatus timer between the stop and the
' start. Role, MyComputer, mServiceControl and Computers are form fields that the running thread
' writes.
Imports System.ServiceProcess
Public Class frmMassRestart
    Public WithEvents tmStatus As New System.Timers.Timer

    Dim mServiceControl As ServiceController
    Dim Role As String
    Public MyComputer As String
    Dim Computers() As String
    Dim Ready As Boolean
    ''' <summary>
    ''' Elapsed runs on a thread-pool thread and sets the Ready flag that RestartThread polls. The
    ''' timer stops here, so it fires once each time it is enabled.
    ''' </summary>
    Private Sub Ticked(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmStatus.Elapsed
        Ready = True
        tmStatus.Stop()
        tmStatus.Enabled = False
    End Sub
    Private Sub frmMassRestart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sizes the single column to the list width less four pixels; Resize repeats this.
        Me.lstLog.Columns(0).Width = Me.lstLog.Width - 4
        ' Addtext is called from the worker threads and passes its writes to lstLog to the UI
        ' thread; this turns off the cross-thread access check.
        Control.CheckForIllegalCrossThreadCalls = False
        Me.Text = Now() & " - VNC Service Log"
        ' Makes each restart pause about one second between the stop and the start requests.
        tmStatus.Interval = 1000
        tmStatus.Enabled = False
        Ready = False
    End Sub

    ''' <summary>
    ''' Returns at once; the service calls and all logging happen on the new thread.
    ''' </summary>
    Public Sub StartService(ByVal CompName() As String)
        Computers = CompName
        Dim X As New System.Threading.Thread(AddressOf StartThread)
        X.Start()
    End Sub
    Public Sub StopService(ByVal CompName() As String)
        Computers = CompName
        Dim X As New System.Threading.Thread(AddressOf StopThread)
        X.Start()
    End Sub

    ''Service Manipulation
    Public Sub RestartService(ByVal CompName() As String)
        Computers = CompName
        Dim X As New System.Threading.Thread(AddressOf RestartThread)
        X.Start()
    End Sub
    Private Sub RestartThread()
        Dim I As Integer

        ' The walk ends at the first empty name, so for {"A", "", "B"} only A is handled.
        For I = 0 To UBound(Computers)
            If Computers(I) = "" Then Exit For

            MyComputer = Computers(I)

            Addtext(0, "Sending stop request to " & Computers(I))
            TryStop(Computers(I))
            ' Ready is false here, so the loop spins until Ticked sets it, about one second later.
            tmStatus.Enabled = True
            tmStatus.Start()
            Do While Ready = False
                Application.DoEvents()
            Loop
            ' Clearing Ready makes the next machine wait its own full second.
            Ready = False
            Addtext(0, "Sending start request to " & Computers(I))
            TryStart(Computers(I))

        Next I
        ' Code 3 logs Done in gray once the list is finished.
        Addtext(3, "Done")
    End Sub

    Private Sub StartThread()
        Dim I As Integer

        For I = 0 To UBound(Computers)
            If Computers(I) = "" Then Exit For

            MyComputer = Computers(I)

            Addtext(0, "Sending start request to " & Computers(I))
            TryStart(Computers(I))

        Next I
        Addtext(3, "Done")
    End Sub
  
    Private Sub StopThread()
        Dim I As Integer

        For I = 0 To UBound(Computers)
            If Computers(I) = "" Then Exit For

            MyComputer = Computers(I)

            Addtext(0, "Sending stop request to " & Computers(I))
            TryStop(Computers(I))

        Next I
        Addtext(3, "Done")
    End Sub
    Private Sub TryStop(ByVal mComputer As String)
        Role = "stop"
        Try
            mServiceControl = New ServiceController("WinVNC", mComputer)
            ' Stop is called only when the service is not already Stopped; the success line is
            ' logged as soon as the request returns.
            If Not mServiceControl.Status = ServiceControllerStatus.Stopped Then
                mServiceControl.Stop()
                Addtext(1, "Service stopped on " & mComputer)
            Else
                Addtext(3, "Service not running on " & mComputer)
            End If
            mServiceControl.Dispose()
        Catch ex As Exception
            ' InStr gives 0 when the text is absent, so only a pipe-ended error gets the access or
            ' RPC message; any other error shows ex.Message.
            If InStr(ex.ToString, "The pipe has been ended") < 1 Then
                Addtext(2, "Could not stop service.  " & vbCrLf & "Error is: " & ex.Message)
            Else
                Addtext(2, "Access Denied or no RPC service on " & mComputer)
            End If
            ' The Dispose in the Try block was skipped when the exception was thrown, so it is
            ' done here.
            If mServiceControl IsNot Nothing Then mServiceControl.Dispose()
        End Try
    End Sub
    Private Sub TryStart(ByVal mComputer As String)
        Role = "start"
        Try
            mServiceControl = New ServiceController("WinVNC", mComputer)
            ' Any state other than Running, including Stopped or pending states, gets a Start
            ' request.
            If Not mServiceControl.Status = ServiceControllerStatus.Running Then
                mServiceControl.Start()
                Addtext(1, "Service started on " & mComputer)
            Else
                Addtext(2, "Service alread started on " & mComputer)

            End If
        Catch
            ' Every exception on start is reported as access denied or no RPC, whatever its cause.
            Addtext(2, "Access Denied or no RPC service on " & mComputer)
        Finally
            ' Finally disposes the controller on both the success path and the error path.
            If mServiceControl IsNot Nothing Then mServiceControl.Dispose()
        End Try
    End Sub

    Private Delegate Sub AddtextDelegate(ByVal MessageCode As Integer, ByVal message As String)

    ''' <summary>
    ''' Codes 0 to 3 set black, green, red or gray text. Any other code adds an empty
    ''' default-colored line. On a worker thread, Invoke runs this method again on the UI thread and
    ''' waits for it to finish.
    ''' </summary>
    Private Sub Addtext(ByVal MessageCode As Integer, ByVal message As String)
        If Me.lstLog.InvokeRequired Then
            Try
                Me.lstLog.Invoke(New AddtextDelegate(AddressOf Addtext), MessageCode, message)
            Catch ex As Exception
                ' The log window was closed while the run goes on.
            End Try
            Return
        End If
        Dim X As New ListViewItem
        Select Case MessageCode
            Case 0 ' Black, Status
                X.ForeColor = Color.Black
                X.Text = message
            Case 1 'Green, Win
                X.ForeColor = Color.Green
                X.Text = message
            Case 2 ' Red, Fail
                X.ForeColor = Color.Red
                X.Text = message
            Case 3 'Gray, Debug
                X.ForeColor = Color.Gray
                X.Text = message
            Case Else
                Exit Select
        End Select

        ' Refresh and EnsureVisible keep the newest line painted and scrolled into view.
        Me.lstLog.Items.Add(X)
        Me.lstLog.Refresh()
        Me.lstLog.Items(Me.lstLog.Items.Count - 1).EnsureVisible()
    End Sub


    Private Sub frmMassRestart_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Disposes the form once it has closed.
        Me.Dispose()
    End Sub

    Private Sub frmMassRestart_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        lstLog.Columns(0).Width = lstLog.Width - 4
    End Sub

    Private Sub lstLog_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstLog.SelectedIndexChanged

    End Sub
End Class
