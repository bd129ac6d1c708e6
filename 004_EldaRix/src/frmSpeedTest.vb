' Measures how fast a remote computer's share can be written and read. A click on cmdTest starts
' TestWrite on a worker thread. TestWrite writes Count blocks to speed.tmp on the share and then
' calls TestRead, which reads the file back. Both share Transferred, Start and Stat with the
' Updater timer, which turns them into KB/sec labels on the window's thread. Abort, set by the
' Stop button or by closing the window, ends either loop at its next block.
Imports System.Threading
Public Class frmSpeedTest

    Dim MyHost As String
    Dim MyUserName As String
    Dim MyPassword As String
    Dim WithEvents sw As System.IO.StreamWriter
    Private TotalSize As String
    ''' <summary>
    ''' Kilobytes moved in the current phase. The worker adds to it while Updater reads it.
    ''' </summary>
    Private Transferred As Integer
    Private Start As Double
    Private Count As Integer = 1024
    ''' <summary>
    ''' 1 while writing and 2 while reading; Updater picks its labels from it. 0 after the read
    ''' ends, which tells Updater to stop.
    ''' </summary>
    Private Stat As Integer
    Private Abort As Boolean = False

    Private WithEvents Updater As New System.Timers.Timer(10)

    Private Sub frmSpeedTest_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' Authentication runs only when a user name is set.
        If MyUserName <> "" Then MyAuth()

        ProgressBar1.Maximum = 1024
        ProgressBar1.Value = 0

        Label2.Text = " on \\" & MyHost
        Me.Text = "Selrolio Lan Speed Tester - " & MyHost


    End Sub

    Sub New(ByVal HostName As String)

        MyHost = HostName

        ' This call is required by the designer.
        InitializeComponent()
        ' TestWrite runs on a worker thread and hands its control changes to the window's thread;
        ' Updater raises Elapsed on the window's thread.
        Updater.SynchronizingObject = Me

    End Sub
    Private Sub MyAuth()

        AuthUser(MyUserName, MyPassword, MyHost)

    End Sub

    Private Sub TestWrite()

        ' Failing this check re-enables GroupBox2, which cmdTest_Click disabled, since the test
        ' never starts.
        If IsWindows(MyHost) = False Then
            MsgBox("Windows was not detected on the remote computer. Could be a firewall in the way of TCP Port 443?")
            OnWindowThread(Me, Sub() GroupBox2.Enabled = True)
            Exit Sub
        End If
        OnWindowThread(Me, Sub() ProgressBar1.Value = ProgressBar1.Minimum)
        Transferred = 0
        Stat = 1
        OnWindowThread(Me, Sub() cmdTest.Text = "Stop")

        OnWindowThread(Me, Sub() lblError.Visible = False)
        ' For example, host "pc1" and share "data" give \\pc1\data\speed.tmp.
        Dim ThisShare As String = "\\" & MyHost & "\" & txtShare.Text
        Dim DestFile As String = ThisShare & "\speed.tmp"
        Try
            If System.IO.Directory.Exists(ThisShare) = True Then
                Try
                    ' The writer below appends, so an old file would keep its data and TestRead
                    ' would count its extra lines. A failed delete is ignored.
                    System.IO.File.Delete(DestFile)
                Catch ex As Exception
                End Try

                Using sw As New System.IO.StreamWriter(DestFile, True)

                Updater.Start()

                ' Val reads the text as a number of kilobytes, so "1024" gives blocks of 1,048,576
                ' characters.
                Dim BlockSize As Integer = 1024 * Val(txtSize.Text)
                Dim MyData As String = New String("x", BlockSize)
                ' The line break makes each block one line, so TestRead can count blocks with
                ' ReadLine.
                MyData &= vbCrLf
                TotalSize = BlockSize * Count

                Start = Environment.TickCount
                For i As Integer = 1 To Count
                    If Abort = True Then Exit For

                    sw.Write(MyData)
                    ' Counted in KB: a 1024 KB block adds 1024, matching the timer's KB/Sec.
                    Transferred += (BlockSize / 1024)

                    Try
                        ' Invoke waits for the window's thread. Its exceptions are swallowed, so
                        ' the write loop goes on either way.
                        Me.Invoke(New MethodInvoker(Sub() ProgressBar1.Value = i))
                    Catch ex As Exception
                    End Try

                Next
                sw.Flush()
                sw.Close()
                End Using
            Else
                MsgBox("Could not connect to " & ThisShare)

            End If

        Catch ex As Exception
            MsgBox("Could not write to " & DestFile)
        End Try

        Updater.Stop()

        ' The read runs even after a failed or aborted write. If Abort is still set, its loop
        ' exits at once.
        TestRead()


    End Sub

    Private Function StrToByteArray(ByVal str As String) As Byte()
        Dim encoding As New System.Text.ASCIIEncoding()
        Return encoding.GetBytes(str)
    End Function

    Private Sub TestRead()

        OnWindowThread(Me, Sub() ProgressBar1.Value = ProgressBar1.Minimum)
        Stat = 2
        Transferred = 0

        Dim ThisFile As String = "\\" & MyHost & "\" & txtShare.Text & "\speed.tmp"

        Try

            If System.IO.File.Exists(ThisFile) = True Then

                Using sr As New System.IO.StreamReader(ThisFile, True)
                Dim BlockSize As Integer = 1024 * Val(txtSize.Text)
                Start = Environment.TickCount
                Updater.Start()

                Do Until sr.EndOfStream = True
                    If Abort = True Then Exit Do

                    ' One line is one written block, so the bar again climbs by one per block
                    ' toward its maximum of 1024.
                    sr.ReadLine()
                    Transferred += (BlockSize / 1024)
                    Try
                        Me.Invoke(New MethodInvoker(Sub() ProgressBar1.Value += 1))
                    Catch ex As Exception
                    End Try

                Loop

                sr.Close()
                End Using
            Else
                MsgBox("** The remote file doesn't exist or access is denied.")
            End If

        Catch ex As Exception
            MsgBox("Could not read from " & ThisFile)
        End Try

        ' Updater still shows the final read figures on its next tick before it stops itself.
        Stat = 0
        OnWindowThread(Me, Sub() cmdTest.Text = "Start")
        OnWindowThread(Me, Sub() GroupBox2.Enabled = True)
    End Sub

    ''' <summary>
    ''' Fires every 10 ms on the window's thread. Stat 1 fills the sent labels; any other value
    ''' fills the received labels.
    ''' </summary>
    Private Sub Updater_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Updater.Elapsed

        If Stat = 1 Then

            Try
                ' TickCount is in milliseconds. If no tick passed, the time is 0, the division cannot
                ' convert to Long, and Speed stays 0.
                Dim ElapsedTime As Double = Math.Floor((Environment.TickCount - Start)) / 1000
                Dim Speed As Long = 0

                Try
                    ' Assigning to Long rounds; for example, 2048 KB over 1.5 seconds gives
                    ' 1365.33, shown as 1365.
                    Speed = Transferred / ElapsedTime
                    Speed = Convert.ToInt64(Math.Round(Speed, 2))

                Catch ex As Exception
                End Try

                lblSent.Text = "Transferred: " & FormatNumber(Transferred, 0, TriState.False, TriState.True, TriState.True) & "KB (" & (ElapsedTime) & " seconds)"
                lblSpeed.Text = "Speed: " & FormatNumber(Speed, 0, TriState.False, TriState.True, TriState.True) & "KB/Sec"

            Catch ex As Exception
            End Try


        Else
            Try
                Dim ElapsedTime As Double = Math.Floor((Environment.TickCount - Start)) / 1000
                Dim Speed As Long
                Try
                    Speed = Transferred / ElapsedTime
                    Speed = Convert.ToInt64(Math.Round(Speed, 2))
                Catch ex As Exception
                End Try

                lblReceved.Text = "Downloaded: " & FormatNumber(Transferred, 0, TriState.False, TriState.True, TriState.True) & "KB (" & (ElapsedTime) & " seconds)"

                lblSpeed2.Text = "Speed: " & FormatNumber(Speed, 0, TriState.False, TriState.True, TriState.True) & "KB/Sec"

            Catch ex As Exception
            End Try

            ' The timer stops only after the labels above are updated, so the last figures stay on
            ' screen.
            If Stat = 0 Then
                Updater.Stop()

            End If


        End If

    End Sub

    
    Private Sub cmdTest_Click(sender As System.Object, e As System.EventArgs) Handles cmdTest.Click
        If cmdTest.Text = "Start" Then


            ' Non-numeric text gives a Val of 0, which is refused.
            If Val(txtSize.Text) > 0 Then

                If txtShare.Text <> "" Then

                    Abort = False
                    ProgressBar1.Maximum = 1024

                    ProgressBar1.Value = 0
                    GroupBox2.Enabled = False

                    ' A separate thread keeps the window responsive, so the button, now reading
                    ' "Stop", can set Abort.
                    Dim TestThread As System.Threading.Thread = New System.Threading.Thread(AddressOf TestWrite)
                    TestThread.Start()

                Else
                    MsgBox("Please enter a share to connect to on the remote computer.")
                End If
            Else
                MsgBox("The test data chunk must be at least 1 Megabyte.")
            End If
        Else
            ' Both loops check Abort once per block, so stopping waits for the block in progress.
            Abort = True

        End If
    End Sub

    Private Sub lblError_Click(sender As System.Object, e As System.EventArgs) Handles lblError.Click

    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        ' Set before closing so a running loop ends at its next block.
        Abort = True
        Me.Close()
    End Sub

End Class
