' Measures file-transfer speed to a share on one host. A button click checks the inputs and starts
' a worker thread. The thread writes a local filler file, times copying it to the share, and then
' times copying it back. TestSend goes straight into TestReceive, which reports the download rate,
' re-enables the controls and deletes both copies. Both methods build the same two paths, so the
' receive step reads the file the send step wrote.
Imports System.IO


Public Class frmSpeedTest2
    Dim MyHost As String
    Dim MyUserName As String
    Dim MyPassword As String
    Dim TotalSize As String
    Dim Transferred As Integer
    Dim Count As Integer = 1024
    Dim Stat As Integer
    Dim Abort As Boolean = False
    ''' <summary>
    ''' Worker thread running TestSend, kept so FormClosing can abort a test still in progress.
    ''' </summary>
    Dim th As Threading.Thread

    Private Sub frmSpeedTest2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' When no test has been started, th is Nothing. The resulting exception, like any from
            ' Abort, is swallowed so the form still closes.
            th.Abort()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmSpeedTest2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label2.Text = " on \\" & MyHost
        Me.Text = "Selrolio Lan Speed Tester - " & MyHost
    End Sub

    Sub New(ByVal HostName As String)

        MyHost = HostName

        ' The worker thread enables and disables GroupBox2 and cmdTest directly, and this setting
        ' stops those cross-thread writes from raising exceptions.
        CheckForIllegalCrossThreadCalls = False

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub TestSend()
        ' The host name doubles as the file name, so each host gets its own temporary file in the
        ' share and in the startup folder.
        Dim RemoteFile As String = "\\" & MyHost & "\" & txtShare.Text & "\" & MyHost & ".tmp"
        Dim LocalFile As String = Application.StartupPath & "\" & MyHost & ".tmp"
        GroupBox2.Enabled = False
        cmdTest.Enabled = False

        'delete local old data
        Try
            File.Delete(LocalFile)
        Catch ex As Exception
        End Try


        uLog("Creating temporary file chunk of " & txtSize.Text & "MB ...")

        ' create a file
        Dim objFSO As StreamWriter = Nothing
        Dim TestChars As String
        ' Characters per line. For a size of 5 this is 5120, and 1024 such lines give 5,242,880
        ' characters, which is 5 MB plus one line terminator per line.
        Dim PackageSize As Long = (1024 * Val(txtSize.Text))
        Try
            objFSO = New StreamWriter(LocalFile, False)
            TestChars = New String("x"c, CInt(PackageSize))
            For i As Integer = 1 To 1024
                objFSO.WriteLine(TestChars)
            Next i
            ' close the textfile
            objFSO.Flush()
            objFSO.Close()
        Catch ex As Exception
            uLog("Error creating file: " & ex.Message)
            Try
                ' Closes a partly written file so it is not left locked. The controls are
                ' re-enabled here because TestReceive, which normally does that, is not reached.
                If objFSO IsNot Nothing Then objFSO.Close()
            Catch
            End Try
            cmdTest.Enabled = True
            GroupBox2.Enabled = True
            Exit Sub
        End Try


        ' now send it accross the network
        Dim CurTime As Double
        Dim ElaspedTime As Double
        Dim KBPerSec As Long

        ' Timing starts after the file is built, so only the copy to the share is measured.
        CurTime = Environment.TickCount
        uLog("Writing " & txtSize.Text & "MB to \\" & MyHost & "\" & txtShare.Text & "...")

        Try
            File.Copy(LocalFile, RemoteFile, True)
        Catch ex As Exception
            uLog("Error sending file: " & ex.Message)
            Try
                File.Delete(LocalFile)
            Catch
            End Try
            cmdTest.Enabled = True
            GroupBox2.Enabled = True
            Exit Sub
        End Try

        ElaspedTime = Math.Floor(Environment.TickCount - CurTime) / 1000
        KBPerSec = 0
        Try
            ' Bytes over seconds, then divided by 1024. For example, 5,242,880 bytes in 2.5
            ' seconds gives 2048 KB/s. The line terminators are not counted.
            KBPerSec = Math.Round(((PackageSize * 1024) / ElaspedTime) / 1024)
            KBPerSec = Convert.ToInt64(Math.Round(KBPerSec, 2))
        Catch ex As Exception

        End Try
        uLog("SEND SPEED: " & FormatNumber(KBPerSec, 0, False, True, True) & "KB/Sec in " & ElaspedTime & " seconds.")
        uLog("")
        ' Runs on the same worker thread right after a successful send. Each send failure returns
        ' earlier and skips it.
        TestReceive()
    End Sub

    Private Sub TestReceive()
        ' now receive it

        Dim RemoteFile As String = "\\" & MyHost & "\" & txtShare.Text & "\" & MyHost & ".tmp"
        Dim LocalFile As String = Application.StartupPath & "\" & MyHost & ".tmp"

        GroupBox2.Enabled = False
        cmdTest.Enabled = False

        ' download the file and request some feedback about it
        Dim CurTime As Double
        Dim ElaspedTime As Double
        Dim KBPerSec As Long

        'delete local old data
        Try
            File.Delete(LocalFile)
        Catch ex As Exception
        End Try

        uLog("Grabbing " & txtSize.Text & "MB from \\" & MyHost & "\" & txtShare.Text & "...")

        CurTime = Environment.TickCount

        ' A failed copy still runs the rest, so the controls are restored and both files are
        ' removed. Only the speed line is skipped.
        Dim Grabbed As Boolean = True
        Try
            File.Copy(RemoteFile, LocalFile, True)
        Catch ex As Exception
            uLog("Error grabbing file: " & ex.Message)
            Grabbed = False
        End Try

        ' TickCount is in milliseconds. If no tick passed, the time is 0 and the speed stays 0.
        ElaspedTime = Math.Floor(Environment.TickCount - CurTime) / 1000

        KBPerSec = 0
        ' Taken from the size box, not from the copied file, so it matches the byte count of the
        ' send step.
        Dim FileSize As Long = (1024 * Val(txtSize.Text)) * 1024

        Try
            KBPerSec = Math.Round((FileSize / ElaspedTime) / 1024)
            KBPerSec = Convert.ToInt64(Math.Round(KBPerSec, 2))
        Catch ex As Exception

        End Try

        If Grabbed Then uLog("DOWNLOAD SPEED: " & FormatNumber(KBPerSec, 0, False, True, True) & "KB/Sec in " & ElaspedTime & " seconds.")
        uLog("=======================================")
        cmdTest.Enabled = True
        GroupBox2.Enabled = True

        'clean up
        Try
            ' Removes the file from the share so repeated tests leave nothing behind. Errors, such
            ' as the file never having been sent, are ignored.
            File.Delete(RemoteFile)
        Catch ex As Exception
        End Try

        Try
            File.Delete(LocalFile)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub uLog(ByVal message As String)
        Try
            ' The test's thread logs too; the text box is written on its own thread.
            If txtlog.InvokeRequired Then
                ' Calls uLog again on the UI thread. BeginInvoke does not wait, so the worker does
                ' not block on the form.
                txtlog.BeginInvoke(New Action(Of String)(AddressOf uLog), message)
                Exit Sub
            End If
            Dim strmsg As String

            ' An empty message writes a bare line break, used as a separator with no timestamp.
            If message <> "" Then
                strmsg = Now.ToShortTimeString & " > " & message & ControlChars.CrLf
            Else
                strmsg = ControlChars.CrLf
            End If

            With txtlog
                .Text = .Text & strmsg
                Try
                    ' Putting the caret at the end and scrolling to it keeps the newest line in
                    ' view.
                    txtlog.SelectionStart = Len(txtlog.Text)
                    txtlog.ScrollToCaret()
                Catch ex As Exception

                End Try

            End With


        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest.Click
        ' Val returns 0 for text that does not start with a number, so that input is rejected here
        ' too.
        If Val(txtSize.Text) <= 0 Then
            uLog("** Error - The size of the data chunk must be at least 1 MB")
            Exit Sub
        ElseIf txtShare.Text = "" Then
            uLog("** Error - Please type a share to connect to on the remote computer.")
            Exit Sub
        End If

        'Do a test before attempting
        If IsWindows(MyHost) = False Then
            uLog("Windows was not detected on the remote computer. Possibly a firewall blocking port 443?")
            Exit Sub
        End If

        ' The log is cleared only after every check passes, so error messages from rejected clicks
        ' are added to the previous log.
        txtlog.Text = ""

        uLog("=======================================")

        ' A new thread is made for each click. TestSend disables the button, and it is enabled
        ' again only when the test finishes or fails.
        Me.th = New Threading.Thread(AddressOf Me.TestSend)
        Me.th.Start()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
