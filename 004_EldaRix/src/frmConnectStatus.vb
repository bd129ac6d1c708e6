Imports System.Threading
Partial Public Class frmConnectStatus
    Inherits System.Windows.Forms.Form
    Private WithEvents tm As New System.Timers.Timer '// Timer for connection attempts
    Dim TryNumber As Integer '// Attempt number
    Dim MaxTries As Integer = 30 '// Max attempts before failure
    Dim _IPAddress As String '// Host IP Address/IP
    Dim _PortNumber As String '// Hosts trim(listen) port
    Dim PathToExecute As String '// Path to exe (rc4.exe when used)
    Dim _TimeOut As Integer '// Timeout for connection attempt
    Dim LaunchThread As Thread '// Thread to launch session on
    Dim HostName As String '// NETBIOS Name
    Dim GroupName As String '// Group we are in
    Dim cLog As New clsConnectionLogs '// Connection logs class
    Private WithEvents MyProc As System.Diagnostics.Process '// Process to run (rc4 if exists)
    Dim TempPath As String '// Temp path for rc4 ini
    Dim Parms As String '// Parameters to pass to connector
    Dim StartTime As String '// Time connection was started
    Dim AfterAction As String '// What to do after we are disconnected
    Dim CheckFirst As Boolean '// Check for vnc before connecting
    Dim ForceViewOnly As Boolean '// Setting
    Dim ShowLogEntry As Boolean '// Show log entry after disconnection
    Dim strPathToVNC As String '// Path to VNC

    '// Event to raise when VNC connects, also for logging purposes
    Public Event ConnectionEvent(ByVal Computer As String, ByVal Group As String, ByVal ConnectionTime As String)

    '// Timer for when the viewer disconnects
    Private WithEvents ConnectionStatusTimer As System.Timers.Timer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmConnectStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '// Set defaults for the timer :)
        tm.Interval = 2000
        '// Make it not show
        Me.Visible = False

    End Sub
    '// Multi function, allows to connect and waker :)
    Public Sub ConnectTo( _
            ByVal LaunchPath As String, _
            ByVal args As String, _
            ByVal WOL As Boolean, _
            ByVal MAC As String, _
            ByVal IPAddress As String, _
            ByVal PortNum As String, _
            ByVal TimeOut As Integer, _
            ByVal _tempPath As String, _
            ByVal _AfterAction As String, _
            ByVal _CheckFirst As Boolean, _
            ByVal _HostName As String, _
            ByVal _LogEntry As Boolean, _
            ByVal _VNCPath As String, _
            ByVal _GroupName As String)

        ConnectionStatusTimer = New System.Timers.Timer
        ' 60000 ms is 60 seconds. The Elapsed handler logs a disconnect and then stops this timer,
        ' so it fires only once.
        ConnectionStatusTimer.Interval = 60000

        ConnectionStatusTimer.Start()

        Dim cool As New selrolio.coolstuff

        '//set local properties
        GroupName = _GroupName
        CheckFirst = _CheckFirst
        _IPAddress = IPAddress
        _PortNumber = PortNum
        _TimeOut = TimeOut
        HostName = _HostName
        ' After this, _IPAddress is empty only when HostName is empty too, so later checks that
        ' choose between IP and host name end up using this value.
        If IPAddress = "" Then
            _IPAddress = HostName
        End If
        ShowLogEntry = _LogEntry
        strPathToVNC = _VNCPath


        '// Custom vnc path, used for rc4 plugin settings
        If strPathToVNC = "" Then
            strPathToVNC = vncpath
        End If

        '//These are the global values
        PathToExecute = Trim(LaunchPath)
        TempPath = _tempPath
        Parms = args

        AfterAction = _AfterAction


        '// Set StartTime
        StartTime = Now.ToString


        '// If WakeOnLan enabled
        If WOL Then
            '// and if not disabled in the host definition
            If MAC <> "" And InStr(MAC, "-") Then
                Dim w As New clsNetwork.LanWaker
                '// Send wol
                w.sendwol(Replace(MAC, "-", ""))
            End If
            '// Try again to connect
            lblstatus.Text = "Waiting for computer to respond... (Attempts: 1)"
            TryAgain()
        Else
            '// No wol, just try to connect
            '// Try again to connect
            lblstatus.Text = "Waiting for computer to respond... (Attempts: 1)"
            TryAgain()
        End If

    End Sub

    '// The connection itself occurs here :)
    Private Sub Connect()
        Dim Computer As String '// Use IP or NETBIOS *depends*
        ' Directory part only. The rc4.key file is expected beside the viewer executable.
        Dim PathToVNC As String = System.IO.Path.GetDirectoryName(strPathToVNC)
        Dim ExePath As String = PathToExecute '// Locally available connector (preferably rc4.exe)

        If _IPAddress = "" Then
            Computer = HostName '// use netbios
        Else
            Computer = _IPAddress '// use IP
        End If

        Try
            MyProc = New System.Diagnostics.Process

            Try '// Try to find out which connector used

                DW("Creating '" & Application.UserAppDataPath & "\" & Computer & ".cmd'")
                ' One batch file per target is written to the user's app-data folder, named after
                ' the IP or host name, and deleted again after the viewer exits.
                Dim f As New System.IO.StreamWriter(Application.UserAppDataPath & "\" & Computer & ".cmd")

                ' The key path is set as a variable inside the batch file, so it applies only to
                ' that cmd process and the viewer it launches, not to this program.
                If strPathToVNC <> "" Then
                    '// The msrc4key is used to allow the rc4 plugin to be used with any vnc version
                    f.WriteLine("set msrc4pluginkey=" & PathToVNC & "\rc4.key")
                    DW("set msrc4pluginkey=" & PathToVNC & "\rc4.key")
                End If

                ' Changing into the viewer's own folder first makes relative paths in the
                ' connector command resolve against that folder.
                f.WriteLine("CD " & PathToVNC & vbNewLine)
                DW("CD " & PathToVNC & vbNewLine)

                f.WriteLine(ExePath & " " & Parms)
                DW(ExePath & " " & Parms)
                f.Close()
                f.Dispose()
                Try
                    DW("Running '" & Application.UserAppDataPath & "\" & Computer & ".cmd'")

                    ' Wait is True with a timeout of -1, so this thread blocks until the batch
                    ' file and the viewer it starts have exited. Every cleanup, log and
                    ' after-action step below therefore runs only once the session is over.
                    Dim r As Integer = Shell(Application.UserAppDataPath & "\" & Computer & ".cmd", AppWinStyle.Hide, True, -1)
                    DW("Command returned exit code " & r)

                Catch ex As Exception
                    DW("Error: " & ex.ToString)
                End Try

                Try
                    ' File.Delete does not throw when the file is already gone, so the repeated
                    ' deletes on cancel, process exit and the watch timer do no harm.
                    IO.File.Delete(TempPath)
                    DW("Deleting " & TempPath)

                Catch ex As Exception
                    DW("Error deleting: " & ex.ToString)
                End Try
                '/ Delete temp files again
                Try
                    System.IO.File.Delete(Application.UserAppDataPath & "\" & Computer & ".cmd")
                Catch ex As Exception
                    DW("Error deleting: " & ex.ToString)
                End Try

                '// Log to the connection log that we disconnected
                cLog.DisconnectAction(HostName, GroupName, StartTime)
                '// Do what to do after we disconnected

                '// Catch to be safe for this one as well :)
                Try
                    '// Select case for easier addition
                    Select Case AfterAction
                        Case "Do Nothing"
                            '// Do nothing :)
                        Case "Stop VNC"
                            '// Just uses the service start code to stop the service :)
                            GlobalAuth(Computer, GroupName)
                            Dim s As New frmRemoteStart
                            s.StopService(_IPAddress)
                        Case "Remove VNC"
                            '// Uses the remove code to remove it :)
                            GlobalAuth(Computer, GroupName)
                            Dim r As New frmRemove
                            r.RemoveNow(Computer)
                    End Select
                Catch
                End Try

                '// If wanted to ask for a description after disconnection
                Try
                    If ShowLogEntry = True Then
                        '// Open that frmNewEntry :)
                        Dim e As New frmNewEntry(HostName, GroupName)
                        e.Show()
                        ' Keeps this thread here, pumping messages, until the note window is
                        ' hidden, so Connect returns only after the note is done.
                        While e.Visible = True
                            Application.DoEvents()
                        End While
                    End If
                Catch
                End Try

            Catch ex As Exception
                MsgBox("Failed to connect.  Error: " & ex.Message)
                '// Log to the connection log that we disconnected
                cLog.DisconnectAction(HostName, GroupName, StartTime)
                Close()
            End Try
        Catch
        End Try

    End Sub

    '// Check port for connect

    Private Sub TryAgain(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tm.Elapsed
        If TryNumber <= MaxTries Then
            Try
                tm.Stop()
            Catch ex As Exception

            End Try

            Dim Scanner As New vncscan.clsVNCScanner.ScanPortNew
            Scanner.cIP = _IPAddress
            Scanner.cPort = _PortNumber
            Scanner.TimeOut = _TimeOut
            Try
                LaunchThread = New Thread(New ThreadStart(AddressOf Connect))
                LaunchThread.Start()
            Catch ex As Exception
                MsgBox("Failed to connect.  Error: " & ex.Message)
                Close()
            End Try


        Else
            tm.Stop()
            lblstatus.Text = "The computer did not respond to the connection request."
        End If
    End Sub

    '// We need a 2nd one since we call this again if the first ping fails (temorarely unplugged cable or it happens to be rebooting)

    Private Sub TryAgain()

        Dim Computer As String '// Use IP or NETBIOS *depends*
        If _IPAddress = "" Then
            Computer = HostName '//use netbios
        Else
            Computer = _IPAddress '// Use IP
        End If

        ' TryNumber starts at 0, so with MaxTries at 30 the check passes for 0 through 30, which
        ' allows up to 31 tries.
        If TryNumber <= MaxTries Then
            Try
                tm.Stop()
            Catch ex As Exception

            End Try

            Dim Scan As Boolean

            If CheckFirst Then
                Scan = True
            Else
                Scan = True
            End If

            '// Why use a waiter for this, since its a win/ping routine.
            '// Well, to connect thru firewall they have to have a incomming vnc port, thus
            '// no ping returned and can be disabled anyway

            If Scan = True Then
                StartTime = Now.ToString
                ' The StartTime stamped here is the same value later passed to every
                ' DisconnectAction call, so the log can pair the end of a session with its start.
                cLog.ConnectAction(HostName, GroupName, StartTime, "Connecting to VNC", 0)
                LaunchThread = New Thread(New ThreadStart(AddressOf Connect))
                LaunchThread.Start()

                ' The status window stays hidden while the session runs.
                Visible = False
            Else
                TryNumber += 1

                tm.Start()

            End If
        Else
            tm.Stop()
            lblstatus.Text = "The computer did not respond to the magic packet."
        End If
    End Sub
    ''' <summary>
    ''' Cancel stops retries, records the disconnect with the current StartTime, and removes the
    ''' temp file before closing.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        tm.Stop()
        If _IPAddress = "" Then
            Dim c As String = HostName
        Else
            Dim c As String = _IPAddress
        End If
        '// Log to the connection log that we disconnected
        cLog.DisconnectAction(HostName, GroupName, StartTime)
        '/ Try to delete the temporary file for security and to make sure it didnt remain if the process is still running in mem
        Try
            System.IO.File.Delete(TempPath)
        Catch
        End Try
        Close()

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub


    Private Sub ProcessQuit(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyProc.Exited

        '/// Delete temp files
        Try

            System.IO.File.Delete(TempPath)
        Catch ex As Exception

        End Try

        Close()

    End Sub

    Private Sub WatchTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WatchTimer.Tick
        Dim S As Threading.ThreadState = LaunchThread.ThreadState
        Select Case S
            ' Running, or waiting on the viewer (WaitSleepJoin), is a session still going; any
            ' other thread state logs a disconnect, removes the temp file and closes the form.
            Case Threading.ThreadState.Running, Threading.ThreadState.WaitSleepJoin
            Case Else
                Try
                    cLog.DisconnectAction(HostName, GroupName, StartTime)
                    '/ Try to delete the temporary file for security and to make sure it didnt remain if the process is still running in mem
                    System.IO.File.Delete(TempPath)
                Catch ex As Exception

                End Try
                Close()
        End Select
    End Sub

    Private Sub ConnectionStatusTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles ConnectionStatusTimer.Elapsed
        '// Log to the connection log that we disconnected
        cLog.DisconnectAction(HostName, GroupName, StartTime)
        ConnectionStatusTimer.Stop()
    End Sub

End Class
