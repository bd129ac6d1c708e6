Imports System.Threading
Imports EldaRix.vncscan
Imports System.Diagnostics
Imports System.Timers

Public Class frmConnectStatusOld
    ''' <summary>
    ''' Retry timer whose Elapsed event is handled by the two-argument TryAgain overload; Load sets
    ''' its interval to 2000 ms but does not start it, so it only runs once TryAgain calls tm.Start.
    ''' </summary>
    Private WithEvents tm As New Timers.Timer

    Private TryNumber As Integer
    ''' <summary>
    ''' TryAgain compares TryNumber with &lt;=, so attempts continue for counts 0 through 30, which
    ''' is up to 31 checks before the "did not respond" message appears.
    ''' </summary>
    Private MaxTries As Integer = 30
    ''' <summary>
    ''' Target used for the port check and for naming the generated command file; ConnectTo puts the
    ''' host name here when no IP address is given.
    ''' </summary>
    Private _IPAddress As String
    ''' <summary>
    ''' Kept as text and converted with CInt in the timer-driven TryAgain, so a non-numeric port
    ''' throws there, outside that method's Try.
    ''' </summary>
    Private _PortNumber As String
    Private PathToExecute As String
    Private _TimeOut As Integer
    Private LaunchThread As System.Threading.Thread
    Private WithEvents MyProc As Process
    Private TempPath As String
    ''' <summary>
    ''' Appended after PathToExecute with a single space to form the command line in the generated
    ''' script.
    ''' </summary>
    Private Parms As String
    ''' <summary>
    ''' Passed with host and group to every ConnectAction and DisconnectAction call; TryAgain
    ''' overwrites it, so the disconnect entries carry TryAgain's value.
    ''' </summary>
    Private StartTime As String
    ''' <summary>
    ''' Matched against the exact strings "Do Nothing", "Stop VNC" and "Remove VNC" in Connect; any
    ''' other value leaves the after-step empty.
    ''' </summary>
    Private AfterAction As String
    Private CheckFirst As Boolean
    Private ForceViewOnly As Boolean
    Private ShowLogEntry As Boolean
    Private vPath As String
    Private HostName As String
    Private GroupName As String
    ''' <summary>
    ''' Shared by TryAgain, Connect, the cancel button and both timers.
    ''' </summary>
    Private cLog As New clsConnectionLogs
    ''' <summary>
    ''' Created anew on each ConnectTo call; every 60-second elapse records another disconnect entry
    ''' until Connect stops it after the session ends.
    ''' </summary>
    Private WithEvents ConnectionStatusTimer As System.Timers.Timer
    Public Event ConnectionEvent(ByVal Computer As String, ByVal Group As String, ByVal ConnectionTime As String)

    Private Sub frmConnectStatus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tm.Interval = 2000
        Me.Visible = False
    End Sub
    ''' <summary>
    ''' Must run before the other members, since Connect, the cancel handler and the timers read the
    ''' fields stored here; it starts the one-minute timer, optionally sends a wake packet, then
    ''' hands off to TryAgain.
    ''' </summary>
    Public Sub ConnectTo(ByVal LaunchPath As String, ByVal args As String, ByVal WOL As Boolean, ByVal MAC As String, ByVal IPAddress As String, ByVal PortNum As String, ByVal TimeOut As Integer, ByVal _tempPath As String, ByVal _AfterAction As String, ByVal _CheckFirst As Boolean, ByVal _HostName As String, ByVal _LogEntry As Boolean, ByVal _VNCPath As String, ByVal _GroupName As String)
        Dim cLog As New clsConnectionLogs
        ConnectionStatusTimer = New Timers.Timer
        ConnectionStatusTimer.Interval = 60000
        ConnectionStatusTimer.Start()
        GroupName = _GroupName
        CheckFirst = _CheckFirst
        _IPAddress = IPAddress
        ' Falls back to the host name, so IPAddress "" with _HostName "pc01" gives _IPAddress
        ' "pc01".
        If IPAddress = "" Then
            _IPAddress = _HostName
        End If
        _PortNumber = PortNum
        _TimeOut = TimeOut
        Dim cMac As New [Selrolio].CoolStuff
        HostName = _HostName
        ShowLogEntry = _LogEntry
        vPath = _VNCPath
        ' Falls back to the shared VNCPath because Connect derives the working directory and key
        ' path from vPath.
        If vPath = "" Then
            vPath = VNCPath
        End If
        PathToExecute = Trim$(LaunchPath)
        TempPath = _tempPath
        Parms = args
        AfterAction = _AfterAction
        StartTime = Now.ToString
        DW(_IPAddress & " START CONNECT|" & StartTime & "|" & Environment.UserName & "|VNC")
        If WOL = True Then
            Dim lWake As New clsNetwork.LanWaker
            ' The wake packet goes out only when MAC is non-empty and InStr finds a hyphen;
            ' hyphens are stripped, so "00-11-22-33-44-55" is sent as "001122334455".
            If MAC <> "" And InStr(MAC, "-") Then
                lWake.SendWOL(Replace(MAC, "-", ""))
            End If
            ' Both branches set the same label and call TryAgain; WOL only decides whether the
            ' packet is sent first.
            lblstatus.Text = "Waiting for computer to respond... (Attempts: 1)"
            TryAgain()
        Else
            lblstatus.Text = "Waiting for computer to respond... (Attempts: 1)"
            TryAgain()
        End If
    End Sub

    ''' <summary>
    ''' Reads the host from the [connection] section of the INI file at _tempPath, writes a script
    ''' under RootDrive\temp named after the address, runs it hidden without waiting and closes the
    ''' form; vPath and HostName come from fields set earlier.
    ''' </summary>
    Public Sub ConnectTo(ByVal LaunchPath As String, ByVal args As String, ByVal _tempPath As String)
        Dim Address As String
        _IPAddress = ini2.INIRead(_tempPath, "connection", "host", "")
        If _IPAddress = "" Then
            Address = HostName
        Else
            Address = _IPAddress
        End If
        Dim fs As New IO.StreamWriter(RootDrive & "temp\" & Address & ".cmd")
        ' WriteLine adds its own line break, so the extra vbCrLf leaves a blank line after the
        ' drive line and after the CD line.
        fs.WriteLine(IO.Path.GetPathRoot(vPath) & vbCrLf)
        fs.WriteLine("CD " & IO.Path.GetDirectoryName(vPath) & vbCrLf)
        fs.WriteLine(LaunchPath & " " & args)
        fs.WriteLine("del " & _tempPath)
        ' The script's last line deletes the script file.
        fs.WriteLine("del " & RootDrive & "temp\" & Address & ".cmd")

        fs.Close()
        Shell(RootDrive & "temp\" & Address & ".cmd", 0)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on LaunchThread; everything after the Shell call waits for the script to exit, so
    ''' cleanup, the disconnect entry and the after-action happen only when the viewer session ends.
    ''' </summary>
    Private Sub Connect()
        Dim Address As String
        If _IPAddress = "" Then
            Address = HostName
        Else
            Address = _IPAddress
        End If

        Dim newPath As String
        Try
            MyProc = New Process
            newPath = Application.UserAppDataPath & "\" & Address & ".cmd"
            Try
                DW("Creating " & Application.UserAppDataPath & "\" & Address & ".cmd")
                Dim fs As New System.IO.StreamWriter(newPath)
                If vPath <> "" Then
                    ' Points the msrc4pluginkey variable at rc4.key in the viewer's folder, only
                    ' when vPath is set.
                    fs.WriteLine("set msrc4pluginkey=" & IO.Path.GetDirectoryName(vPath) & "\rc4.key")
                End If
                fs.WriteLine("CD " & IO.Path.GetDirectoryName(vPath) & vbCrLf)
                fs.WriteLine(PathToExecute & " " & Parms)
                fs.Close()
                DW("Finished writing " & newPath)
                Try
                    DW("Launching " & Application.UserAppDataPath & "\" & Address & ".cmd")
                    ' The path is quoted because UserAppDataPath can contain spaces; Wait=True
                    ' blocks this thread until the script finishes.
                    Shell("""" & Application.UserAppDataPath & "\" & Address & ".cmd" & """", 0, True)
                Catch ex As Exception
                    DW("Error launching - " & ex.ToString)
                End Try
                Try
                    System.IO.File.Delete(TempPath)
                Catch ex As Exception
                    DW("Error deleting " & TempPath & " - " & ex.ToString)
                End Try
                Try
                    System.IO.File.Delete(Application.UserAppDataPath & "\" & Address & ".cmd")
                Catch ex As Exception
                    DW("Deleting " & Application.UserAppDataPath & "\" & Address & ".cmd " & ex.ToString)
                End Try
                ' Reached after the script exits, or after a launch error, since that error is
                ' caught above.
                ConnectionStatusTimer.Stop()
                cLog.DisconnectAction(HostName, GroupName, StartTime)
                Try
                    ' Both VNC actions call GlobalAuth first; Stop passes _IPAddress (possibly the
                    ' host-name fallback), Remove passes Address. Errors here are swallowed so the
                    ' log-entry step still runs.
                    Select Case AfterAction
                        Case "Do Nothing"
                        Case "Stop VNC"
                            GlobalAuth(Address, GroupName)
                            Dim fStart As New frmRemoteStart
                            fStart.StopService(_IPAddress)
                        Case "Remove VNC"
                            GlobalAuth(Address, GroupName)
                            Dim fa As New frmRemove
                            fa.RemoveNow(Address)
                    End Select
                Catch ex As Exception
                End Try

                Try
                    If ShowLogEntry = True Then
                        Dim fLog As New frmNewEntry(HostName, GroupName)
                        fLog.Show()
                        ' Pumps messages on this thread until the entry form is hidden, keeping
                        ' Connect from returning before then.
                        While fLog.Visible
                            System.Windows.Forms.Application.DoEvents()
                        End While
                    End If
                Catch ex As Exception
                End Try
            Catch ex As Exception
                ' Catches failures while writing the script: shows the error, stops the minute
                ' timer, records a disconnect and closes the form.
                MsgBox("Failed to connect.  Error: " & ex.Message)
                ConnectionStatusTimer.Stop()
                cLog.DisconnectAction(HostName, GroupName, StartTime)
                Me.Close()
            End Try
        Catch ex As Exception

        End Try
        Exit Sub
    End Sub

    ''' <summary>
    ''' Timer-driven retry: within the attempt limit it stops tm, fills a port-scan object with
    ''' address, port and timeout, and starts Connect on a new thread.
    ''' </summary>
    Private Sub TryAgain(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tm.Elapsed
        If TryNumber <= MaxTries Then
            Try
                tm.Stop()
            Catch ex As Exception

            End Try
            Dim CheckIP As New clsVNCScanner.ScanPortNew

            CheckIP.cIP = _IPAddress
            CheckIP.cPort = CInt(_PortNumber)
            CheckIP.TimeOut = _TimeOut
            Try

                LaunchThread = New System.Threading.Thread(AddressOf Connect)
                LaunchThread.Start()

            Catch ex As Exception
                MsgBox("Failed to connect.  Error: " & ex.Message)
                Me.Close()
            End Try
        Else
            tm.Stop()
            lblstatus.Text = "The computer did not respond to the connection request."
        End If
    End Sub

    ''' <summary>
    ''' Called directly by ConnectTo; within the limit it records a connect entry with status 0,
    ''' starts Connect on LaunchThread and hides the form, otherwise it shows the no-response
    ''' message.
    ''' </summary>
    Private Sub TryAgain()
        Dim Address As String
        If _IPAddress = "" Then
            Address = HostName
        Else
            Address = _IPAddress
        End If
        If TryNumber <= MaxTries Then
            Try
                tm.Stop()
            Catch ex As Exception

            End Try
            Dim _go As Boolean
            If CheckFirst = True Then
                _go = True
            Else
                _go = True
            End If
            If _go = True Then
                StartTime = Now.ToString
                cLog.ConnectAction(HostName, GroupName, StartTime, "Connecting to VNC", 0)
                DW("START CONNECT|" & StartTime & "|" & Environment.UserName & "|VNC")
                LaunchThread = New System.Threading.Thread(AddressOf Connect)

                LaunchThread.Start()
                Me.Visible = False
            Else
                ' This branch counts an attempt and restarts tm, so the next try comes 2000 ms
                ' later through the Elapsed handler.
                TryNumber += 1
                tm.Start()
            End If
        Else
            tm.Stop()
            lblstatus.Text = "The computer did not respond to the magic packet."
        End If
    End Sub

    ''' <summary>
    ''' Stops retries, records a disconnect and deletes the temp file, ignoring errors such as the
    ''' file already being gone.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        tm.Stop()
        Dim Address As String
        If _IPAddress = "" Then
            Address = HostName
        Else
            Address = _IPAddress
        End If
        cLog.DisconnectAction(HostName, GroupName, StartTime)
        Try
            System.IO.File.Delete(TempPath)
        Catch ex As Exception

        End Try
        Me.Close()
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' Same temp-file cleanup as cancel, then closes the form when MyProc exits.
    ''' </summary>
    Private Sub ProcessQuit(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyProc.Exited
        Try
            System.IO.File.Delete(TempPath)
        Catch ex As Exception

        End Try

        Me.Close()
    End Sub

    Private Sub WatchTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WatchTimer.Tick
        ' Assumes TryAgain has already created LaunchThread; ThreadState 0 is Running, so the form
        ' closes once the thread is in neither Running nor WaitSleepJoin, for example after
        ' Connect returns.
        If LaunchThread.ThreadState <> 0 And LaunchThread.ThreadState <> Threading.ThreadState.WaitSleepJoin Then
            Try
                cLog.DisconnectAction(HostName, GroupName, StartTime)
                System.IO.File.Delete(TempPath)
            Catch ex As Exception

            End Try

            Me.Close()
        End If
    End Sub

    Private Sub ConnectionStatusTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles ConnectionStatusTimer.Elapsed
        ' Raised every 60 seconds while the session is open, adding a disconnect entry with the
        ' same host, group and start time.
        cLog.DisconnectAction(HostName, GroupName, StartTime)
    End Sub

End Class
