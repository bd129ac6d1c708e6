''' <summary>
''' Authenticates to a remote computer's admin$ share by writing a temporary .cmd script of net use
''' and cmdkey commands, running it hidden and polling until it exits or the timeout flag is set.
''' Success is judged afterwards by whether \\host\admin$ can be reached, not by the script's exit
''' code. TimeoutTimer's Elapsed handler and dispose both set timedOut, which the polling loop in
''' UserAuth reads.
''' </summary>
Public Class clsWindowsAuth
#Region "Feedback"
    Private UserName As String
    Private Password As String
    Private Computer As String
#End Region
#Region "Status"
    Private Status As String
#End Region
#Region "Timeout"
    Private timedOut As Boolean
    Private TimeOut As Integer


    ''' <summary>
    ''' Milliseconds. UserAuth raises any value below 8000 to 8000 before starting the timer.
    ''' </summary>
    Public Property TimeOutVal As Integer
        Set(value As Integer)
            TimeOut = value
        End Set
        Get
            Return TimeOut
        End Get
    End Property
    Private WithEvents TimeoutTimer As System.Timers.Timer
#End Region
#Region "New Windows Auth"
    Public Sub New(_UserName As String, _Password As String, _Computer As String)
        UserName = _UserName
        Password = _Password
        Computer = _Computer

    End Sub
#End Region
#Region "Feedback"
    Public Function UserAuth() As Boolean

        Dim Success As Boolean = False
        Dim strCommand As String = ""
        ' Tick count makes the script name unique per call so concurrent calls don't overwrite
        ' each other's file.
        Dim RndFile As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\" & "auth" & DateAndTime.Now.Ticks & ".cmd"
        timedOut = False
        ' Each call gets a fresh timer, so a leftover Elapsed from an earlier call cannot set
        ' timedOut for this one.
        If TimeoutTimer IsNot Nothing Then
            TimeoutTimer.Dispose()
        End If
        TimeoutTimer = New System.Timers.Timer
        If TimeOut < 8000 Then
            TimeOut = 8000
        End If
        TimeoutTimer.Interval = TimeOut
        ' Computer is inserted into the script unescaped, so names containing batch metacharacters
        ' are rejected here.
        If IsWindows(Computer) And IsSafeHostName(Computer) Then
            Try
                Dim objWriter As System.IO.StreamWriter
                objWriter = New System.IO.StreamWriter(RndFile)

                If UserName <> "" Then
                    UserName = LCase(UserName)
                    ' The "%host%" placeholder is replaced by the computer name, so "%host%\admin"
                    ' for "pc1" becomes "pc1\admin".
                    UserName = Replace(UserName, "%host%", Computer)
                    strCommand = "net use \\" & Computer & "\admin$ /delete"
                    strCommand = "net use \\" & Computer & "\admin$"
                    If UserName <> "" Then
                        ' Existing quotes are stripped and the whole name re-quoted only if it has
                        ' a space, so net use sees it as one argument.
                        UserName = Replace(UserName, Chr(34), "")

                        If InStr(UserName, " ") Then
                            UserName = Chr(34) & UserName & Chr(34)
                        End If
                        strCommand &= " /user:" & EscapeForBatch(UserName) & " " & ScriptablePassword(Password)
                        strCommand &= vbCrLf
                        ' The password is wrapped in quotes before escaping, so its metacharacters
                        ' are not caret-escaped, but any % is still doubled.
                        strCommand &= "cmdkey /add " & Computer & " /user:" & EscapeForBatch(UserName) & " /pass:" & EscapeForBatch(Chr(34) & Password & Chr(34))

                    End If
                    objWriter.WriteLine(strCommand)
                    objWriter.Flush()
                    objWriter.Close()

                    Dim ecode As Integer
                    Dim psi As New ProcessStartInfo
                    psi.FileName = RndFile
                    psi.WindowStyle = ProcessWindowStyle.Hidden
                    Dim prc As New Process
                    prc.StartInfo = psi
                    TimeoutTimer.Start()
                    prc.Start()
                    ' DoEvents keeps the UI responsive while waiting, because the Elapsed handler
                    ' sets timedOut from a timer thread.
                    While prc.HasExited = False
                        If Not prc.HasExited And timedOut Then
                            prc.Kill()
                            prc.WaitForExit()
                            ecode = prc.ExitCode
                            Try
                                prc.Dispose()
                            Catch ex As Exception

                            End Try
                            System.IO.File.Delete(RndFile)
                            DW("Timed Out on auth")
                            Return False
                        End If
                        Application.DoEvents()
                    End While

                    ' The exit code is only logged; the result comes from the share check below.
                    ecode = prc.ExitCode
                    DW("Net Use Err: " & ecode)
                Else
                    objWriter.Close()
                End If
            Catch ex As Exception

            End Try
            Try
                System.IO.File.Delete(RndFile)
            Catch ex As Exception

            End Try
            Try
                ' The share exists only if the connection works with the credentials now in place,
                ' including when no user name was given.
                If System.IO.Directory.Exists("\\" & Computer & "\admin$") Then
                    Return True
                Else
                    Return False
                End If

            Catch ex As Exception
                Success = False
            End Try
        End If
        Return Success

    End Function

    ''' <summary>
    ''' Drops CR and LF so a value cannot start a new command line, and doubles %. It caret-escapes
    ''' &amp; | &lt; &gt; ^ ( ) only outside double quotes, toggled at each quote: a&amp;b"c&amp;d"
    ''' becomes a^&amp;b"c&amp;d".
    ''' </summary>
    Private Shared Function EscapeForBatch(value As String) As String
        Dim sb As New System.Text.StringBuilder()
        Dim quoted As Boolean = False
        For Each c As Char In value
            Select Case c
                Case ControlChars.Cr, ControlChars.Lf
                Case """"c
                    quoted = Not quoted
                    sb.Append(c)
                Case "%"c
                    sb.Append("%%")
                Case "&"c, "|"c, "<"c, ">"c, "^"c, "("c, ")"c
                    If Not quoted Then sb.Append("^"c)
                    sb.Append(c)
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString()
    End Function

    Private Shared Function IsSafeHostName(host As String) As Boolean
        If host Is Nothing Then
            Return True
        End If
        ' True only when none of & | < > ^ " % CR LF appear.
        Return host.IndexOfAny(("&|<>^""%" & vbCr & vbLf).ToCharArray()) < 0
    End Function
#End Region
#Region "Get status"
    Public Function Feedback() As String
        Return Status
    End Function
#End Region
#Region "Timeout timer elapsed"
    Private Sub TimeoutTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles TimeoutTimer.Elapsed
        ' Stopping the timer makes it flag the timeout once rather than repeatedly.
        TimeoutTimer.Stop()
        timedOut = True
    End Sub
#End Region
#Region "Dispose"
    Public Sub dispose()
        Try
            TimeoutTimer.Dispose()
        Catch ex As Exception

        End Try
        ' Setting the flag makes a UserAuth loop that is still running kill its process and return
        ' False.
        timedOut = True
    End Sub
#End Region
End Class
