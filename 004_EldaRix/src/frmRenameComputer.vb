''' <summary>
''' Renames a remote computer from a dialog. On load it fills in the old name and a login found for
''' that computer or its group. On Rename it checks the new name, copies wsname.exe and a generated
''' rename.cmd to the computer's c$\temp share by IP address, and runs that script through the
''' executable named by PS.ScriptEngine. QuoteArgument and EscapeForBatch prepare the login for its
''' two destinations: the local command line and the batch file. The gComputer record is renamed
''' only when no step before the cleanup has failed.
''' </summary>
Public Class frmRenameComputer
    Dim MyComputer As String
    Dim MyIP As String
    Dim MyGroup As String

    ''' <summary>
    ''' Takes the first non-empty user name from three sources in turn: the per-computer entry, then
    ''' the group settings (both only when a group is set), then PS. The password goes through
    ''' Decrypt keyed by that user name; if that throws, the name is still shown with an empty
    ''' password box.
    ''' </summary>
    Private Sub SetAlternateLogon()
        Try
            Dim myuser As String = ""
            Dim mypass As String = ""
            If myuser = "" And MyGroup <> "" Then
                Try
                    myuser = gComputer.WindowsUserName(MyComputer, MyGroup)
                    mypass = gComputer.WindowsPassword(MyComputer, MyGroup)
                Catch ex As Exception

                End Try
            End If
            If myuser = "" And MyGroup <> "" Then
                Try
                    myuser = GroupSettings.WindowsUserName(MyGroup)
                    mypass = GroupSettings.WindowsPassword(MyGroup)
                Catch ex As Exception

                End Try
            End If
            If myuser = "" Then
                Try
                    myuser = PS.WindowsUserName
                    mypass = PS.WindowsPassword
                Catch ex As Exception

                End Try
            End If
            If myuser <> "" Then
                Dim ss As String = myuser
                txtWinUserName.Text = ss
                Try
                    txtWinPassword.Text = Decrypt(mypass, myuser)
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception


        End Try
    End Sub

    ''' <summary>
    ''' Quotes a value for Windows command-line parsing. Backslashes are counted but held back until
    ''' the next character shows how many are needed: before a quote they are doubled plus one,
    ''' before other text they are kept as they are, and at the end they are doubled so the closing
    ''' quote stays live. Example: a\"b becomes "a\\\"b", and c:\dir\ becomes "c:\dir\\".
    ''' </summary>
    Private Shared Function QuoteArgument(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder("""")
        Dim slashes As Integer = 0
        For Each c As Char In value
            If c = "\"c Then
                slashes += 1
                Continue For
            End If
            If c = """"c Then
                sb.Append("\"c, slashes * 2 + 1)
            ElseIf slashes > 0 Then
                sb.Append("\"c, slashes)
            End If
            slashes = 0
            sb.Append(c)
        Next
        sb.Append("\"c, slashes * 2)
        sb.Append(""""c)
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Makes text literal inside a cmd batch line: each special character, including the double
    ''' quote, gets a caret in front, and % is doubled so it cannot start a variable expansion.
    ''' Example: a&amp;b becomes a^&amp;b.
    ''' </summary>
    Private Shared Function EscapeForBatch(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each c As Char In value
            Select Case c
                Case "^"c, "&"c, "|"c, "<"c, ">"c, "("c, ")"c, """"c
                    sb.Append("^"c).Append(c)
                Case "%"c
                    sb.Append("%%")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Computer and Group serve as the keys for every later gComputer lookup; the IP address is
    ''' looked up only when a rename starts.
    ''' </summary>
    Public Sub New(ByVal Computer As String, ByVal Group As String)
        Me.InitializeComponent()
        MyComputer = Computer
        MyGroup = Group
    End Sub

    ''' <summary>
    ''' Builds a netdom renamecomputer command that always asks for a reboot and adds the login as
    ''' the domain account when one is filled in, then starts it without waiting; nothing runs if
    ''' either name box is empty.
    ''' </summary>
    Private Sub RenameComputer()
        MyIP = gComputer.IPAddress(MyComputer, MyGroup)
        Me.Cursor = Cursors.WaitCursor
        cmdRename.Enabled = False
        If txtOld.Text <> "" And txtnew.Text <> "" Then
            Dim s As String = ""
            Dim cip As String
            Dim aus As String = ""
            cip = "netdom.exe"
            s = "renamecomputer " & MyComputer & " /newname:" & txtnew.Text

            If txtWinUserName.Text <> "" Then
                Try
                    aus = FormUserName(txtWinUserName.Text, "", MyIP)
                    s &= " /userd:" & QuoteArgument(aus) & " /passwordd:" & QuoteArgument(txtWinPassword.Text)
                Catch ex As Exception

                End Try
            End If
            s &= " /reboot:1"
            Process.Start(cip, s)

        End If
    End Sub

    Private Sub cmdRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRename.Click
        ' The name check runs before the button is disabled, so a rejected name leaves the form
        ' usable. It also keeps the name, which is written unescaped into the batch line below,
        ' free of cmd special characters.
        If txtnew.Text <> "" AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(txtnew.Text, "^[A-Za-z0-9_-]+$") Then
            MsgBox("The new computer name may only contain letters, digits, hyphens and underscores.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        MyIP = gComputer.IPAddress(MyComputer, MyGroup)
        Me.Cursor = Cursors.WaitCursor
        cmdRename.Enabled = False
        If txtOld.Text <> "" And txtnew.Text <> "" Then
            Dim s As String = ""
            Dim cip As String = ""
            Dim aus As String = ""
            Dim failed As Boolean = False
            ' cip is the local command, the quoted engine path beside this program and then \\IP
            ' as the target; the login and, last of all, the script path are appended later.
            cip = """" & Application.StartupPath & "\" & PS.ScriptEngine & """ \\" & MyIP
            ' s becomes the line inside the batch file, so its paths are as seen on the remote
            ' machine.
            s = "c:\temp\wsname.exe" & " /N:" & txtnew.Text & " /rcid"
            If txtWinUserName.Text <> "" Then
                Try
                    aus = FormUserName(txtWinUserName.Text, "", MyIP)
                    ' If AuthUser throws, failed is set, so the remote run below is skipped.
                    AuthUser(aus, txtWinPassword.Text, MyComputer)
                    cip &= " -u " & QuoteArgument(aus) & " -p " & QuoteArgument(txtWinPassword.Text)
                    ' The quoted, batch-escaped password is kept apart from the box, because the -p
                    ' argument above needs the raw text. For example, 50%&x
                    ' becomes ^"50%%^&x^".
                    Dim bpass As String = EscapeForBatch(QuoteArgument(txtWinPassword.Text))
                    s &= " /user:" & EscapeForBatch(QuoteArgument(aus)) & " /pass:" & bpass
                Catch ex As Exception
                    failed = True
                    DW(ex.ToString)
                End Try
            End If
            ' The copy, script and remote run happen with or without a login name (without one,
            ' psexec runs under the current login). Their errors are logged and keep the stored
            ' record from being renamed.
            Try
                ' A failure here is logged but does not stop the later steps, which log their own
                ' errors.
                System.IO.Directory.CreateDirectory("\\" & MyIP & "\c$\temp")
            Catch ex As Exception
                failed = True
                DW(ex.ToString)
            End Try

            Try
                System.IO.File.Copy(Application.StartupPath & "\wsname.exe", "\\" & MyIP & "\c$\temp\wsname.exe", True)
            Catch ex As Exception
                failed = True
                DW(ex.ToString)
            End Try

            Try
                Using WriteCMD As New System.IO.StreamWriter("\\" & MyIP & "\c$\temp\rename.cmd")

                WriteCMD.WriteLine(s)
                If chkReboot.Checked Then
                    WriteCMD.WriteLine("shutdown -r -f")
                End If
                WriteCMD.WriteLine("pause")
                WriteCMD.Flush()
                WriteCMD.Close()
                End Using
            Catch ex As Exception
                failed = True
                DW(ex.ToString)
            End Try

            Try
                cip = cip & " c:\temp\rename.cmd"
                ' Wait is True, so the script is deleted only after the remote run has returned.
                If Not failed Then Shell(cip, AppWinStyle.NormalFocus, True)
            Catch ex As Exception
                failed = True
                DW(ex.ToString)
            End Try
            ' The script holds the login, so it is removed once the run is over.
            Try
                System.IO.File.Delete("\\" & MyIP & "\c$\temp\rename.cmd")
            Catch ex As Exception
                DW(ex.ToString)
            End Try
            ' This runs only when the remote steps ran without error.
            If failed Then
                MsgBox("The remote computer could not be renamed.", MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                cmdRename.Enabled = True
                Exit Sub
            End If
            ' Only the stored record changes here; it is renamed from MyComputer to the new name
            ' under the same group.
            gComputer.UseIP(MyComputer, MyGroup) = True

            gComputer.RenameComputerTo(txtnew.Text, MyComputer, MyGroup)
            If chkReboot.Checked = False Then
                MsgBox("You may need to reboot the remote computer for the changes to take effect on the network.")
            End If
        Else
            MsgBox("You didn't tell me what you want the new computer name to be!", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            cmdRename.Enabled = True
            Exit Sub
        End If
        ' Reached only on success, since every failure path restores the cursor and the button and
        ' exits first.
        Me.Close()
    End Sub

    Private Sub frmRenameComputer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetAlternateLogon()
        txtOld.Text = MyComputer
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The account as DOMAIN\user: a name that already names its domain (DOMAIN\user or
    ''' user@domain) is kept, else Domain is put in front, or with no domain the computer
    ''' (Computer\user, a local account of that computer).
    ''' </summary>
    Private Function FormUserName(ByVal UserName As String, ByVal Domain As String, ByVal Computer As String) As String
        ' InStr returns a 1-based position or 0, so a name containing a \ or an @ anywhere is
        ' passed through unchanged.
        If InStr(UserName, "\") > 0 Or InStr(UserName, "@") > 0 Then Return UserName
        If Domain <> "" Then Return Domain & "\" & UserName
        Return Computer & "\" & UserName
    End Function
End Class
