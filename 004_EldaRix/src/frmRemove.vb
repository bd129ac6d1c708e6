' Builds and runs a batch file that uninstalls VNC from one or more remote computers. SetComputers
' stores the selected host names and enables Button1, and Button1_Click or RemoveNow then writes
' uninst.bat into the folder of the PushPath executable. Launch runs that batch on a worker thread
' while the form closes. Both writers need PushPath and a common\machine.ini beside it to exist,
' and each batch ends by deleting itself. Host names containing shell metacharacters are skipped,
' and the typed user name and password are caret-escaped before they are embedded.
Imports System
Imports System.IO
Imports System.threading
Imports System.Windows.Forms
Imports Microsoft.Win32
Public Class frmRemove
    ''' <summary>
    ''' Host names set by SetComputers; Button1_Click walks it with UBound, so it must be assigned
    ''' before Button1 is clicked.
    ''' </summary>
    Dim ComputerNames() As String

    Private Sub frmRemove_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Public Sub SetComputers(ByVal Computers() As String)
        Try
            ComputerNames = Computers
        Catch ex As Exception
            ex.ToString()
            Exit Sub
        End Try
        ' An empty array disables Button1, so Button1_Click is not reached with no hosts. The
        ' caption names the computer only when exactly one is selected, e.g. {"PC1"} gives
        ' "Uninstall VNC from PC1".
        If ComputerNames.GetLength(0) > 0 Then
            Button1.Enabled = True
            If ComputerNames.GetLength(0) = 1 Then
                Me.Text = "Uninstall VNC from " & ComputerNames(0)
            End If
        Else
            MsgBox("This is weird. No computers appear to be selected.")
            Button1.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Makes text usable inside a cmd batch line. Each of ^ &amp; | &lt; &gt; ( ) gets a caret
    ''' prefix, percent is doubled so it is not read as a variable, and carriage returns and line
    ''' feeds are dropped so the value cannot start a new command. Example: "a&amp;b%c" becomes
    ''' "a^&amp;b%%c".
    ''' </summary>
    Private Shared Function EscapeBatchArgument(ByVal value As String) As String
        Dim result As New System.Text.StringBuilder()
        For Each c As Char In value
            Select Case c
                Case "^"c, "&"c, "|"c, "<"c, ">"c, "("c, ")"c
                    result.Append("^"c).Append(c)
                Case "%"c
                    result.Append("%%")
                ' Empty case, so line breaks are removed rather than copied.
                Case ControlChars.Cr, ControlChars.Lf
                Case Else
                    result.Append(c)
            End Select
        Next
        Return result.ToString()
    End Function

    ''' <summary>
    ''' True only when the name has no quote, batch metacharacter, space, tab or line break, so it
    ''' can be written unquoted into the batch commands. An empty string counts as plain.
    ''' </summary>
    Private Shared Function IsPlainHostName(ByVal name As String) As Boolean
        Return name.IndexOfAny(New Char() {""""c, "%"c, "&"c, "|"c, "<"c, ">"c, "^"c, "("c, ")"c, " "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}) < 0
    End Function

    Public Sub RemoveNow(ByVal RemoteAddress As String)
        ' A rejected name closes the form without writing anything. An empty address passes this
        ' check and is written as an empty argument.
        If Not String.IsNullOrEmpty(RemoteAddress) AndAlso Not IsPlainHostName(RemoteAddress) Then
            Me.Close()
            Exit Sub
        End If
        Dim File As String = PS.PushPath
        ' The machine.ini path is built by cutting the file name out of PushPath, which keeps the
        ' trailing backslash, e.g. "C:\vnc\x.exe" gives "C:\vnc\\common\machine.ini". Both Exists
        ' calls run because And does not short-circuit.
        If System.IO.File.Exists(File) And System.IO.File.Exists(Replace(File, Path.GetFileName(File), "") & "\common\machine.ini") Then

            Dim Path As String = File
            Dim Contents As String

            Dim vncDir As String = System.IO.Path.GetDirectoryName(Path)
            ' The batch switches to drive C and into the executable's folder, calls the executable
            ' with the host and /remove, and finally deletes itself.
            Contents = "c:" + ControlChars.NewLine
            Contents += "cd " + vncDir + ControlChars.NewLine
            Dim remoteComputer As String = RemoteAddress
            Contents += "call " & Chr(34) & Path & Chr(34) & " " & remoteComputer & " /remove" + ControlChars.NewLine
            Contents += "del " & Chr(34) & vncDir & "\uninst.bat" & Chr(34)

            ' The StreamWriter replaces any existing uninst.bat. It is closed before the thread
            ' starts because Launch runs the file from the same path.
            Dim tmrWriter As New StreamWriter(vncDir & "\uninst.bat")
            tmrWriter.Write(Contents)
            tmrWriter.Flush()
            tmrWriter.Close()

            ' Launch waits for the batch to finish, so running it on its own thread keeps the form
            ' from blocking. The form closes right after the thread starts.
            Dim VNCThread As New Thread(AddressOf Me.Launch)
            VNCThread.Start()
        Else
            MsgBox("Please Set up the remote installation options first.  It is under the Tools menu.")
        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' GroupBox2 is enabled only while Radio2 is checked. The same radio choice selects the command
    ''' form in Button1_Click.
    ''' </summary>
    Private Sub Radio1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio1.CheckedChanged
        If Radio1.Checked = True Then
            Me.GroupBox2.Enabled = False
        End If
        If Radio2.Checked = True Then
            Me.GroupBox2.Enabled = True
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        PS.Flush()
        ' The escaped copies go into the script text, while AuthUser receives the raw text boxes.
        Dim password As String = EscapeBatchArgument(txtPassword.Text)
        Dim userName As String = EscapeBatchArgument(txtUserName.Text)

        Dim File As String = PS.PushPath
        If System.IO.File.Exists(File) And System.IO.File.Exists(Replace(File, Path.GetFileName(File), "") & "\common\machine.ini") Then
            Dim Path As String = File
            Dim Contents As String

            Dim vncDir As String = ""
            vncDir = System.IO.Path.GetDirectoryName(Path)

            Contents = "c:" + ControlChars.NewLine
            Contents += "cd " + vncDir + ControlChars.NewLine

            ' For each host the batch creates c$\temp on the remote share, copies remove.cmd there
            ' from the ultra106 subfolder, and runs it remotely through the ScriptEngine program
            ' in the application folder. It then calls the executable with /remove and deletes
            ' program files, Start Menu shortcuts and registry values. Hosts that are empty or not
            ' plain are skipped without a message.
            For i As Integer = 0 To UBound(ComputerNames, 1)
                Dim remoteComputer As String = ComputerNames(i)
                If remoteComputer <> "" AndAlso IsPlainHostName(remoteComputer) Then

                    ' With Radio1 checked, the remote command is given only the host and script.
                    ' Otherwise -s -h -u -p are added, with the user name and password wrapped in
                    ' caret-escaped quotes.
                    If Radio1.Checked = True Then
                        Contents += "mkdir " & "\\" & remoteComputer & "\c$\temp" + ControlChars.NewLine
                        Contents += "copy /y " & Chr(34) & System.IO.Path.GetDirectoryName(PS.PushPath) & "\ultra106\remove.cmd" & Chr(34) & " " & "\\" & remoteComputer & "\c$\temp\remove.cmd" + ControlChars.NewLine

                        Contents += Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " \\" & remoteComputer & " c:\temp\remove.cmd" + ControlChars.NewLine

                        Contents += "call " & Chr(34) & Path & Chr(34) & " " & remoteComputer & " /remove" + ControlChars.NewLine
                        Contents += "del /q /s " & Chr(34) & "\\" & remoteComputer & "\c$\Program Files\Orl" & Chr(34) + ControlChars.NewLine
                        Contents += "del /q /s " & Chr(34) & "\\" & remoteComputer & "\c$\Program Files\utravnc\drivers\*.*" & Chr(34) + ControlChars.NewLine
                        Contents += "del /q /s " & Chr(34) & "\\" & remoteComputer & "\c$\Program Files\utravnc\plugins\*.*" & Chr(34) + ControlChars.NewLine
                        Contents += "del /q /s " & Chr(34) & "\\" & remoteComputer & "\c$\Program Files\utravnc\*.*" & Chr(34) + ControlChars.NewLine
                        Contents += "del /q /s " & Chr(34) & "\\" & remoteComputer & "\c$\Documents and Settings\All Users\Start Menu\Programs\UltraVNC\*.*" & Chr(34) + ControlChars.NewLine
                        Contents += "del /q /s " & Chr(34) & "\\" & remoteComputer & "\c$\ProgramData\Microsoft\Windows\Start Menu\Programs\UltraVNC\*.*" & Chr(34) + ControlChars.NewLine
                        ' With /va /f, reg delete removes all values under the key without
                        ' prompting and leaves its subkeys in place.
                        Contents += "reg delete " & "\\" & remoteComputer & "\HKLM\Software\orl" & " /va /f" + ControlChars.NewLine
                        Contents += "reg delete " & "\\" & remoteComputer & "\HKLM\Software\ultravnc" & " /va /f" + ControlChars.NewLine

                    Else
                        AuthUser(txtUserName.Text, txtPassword.Text, remoteComputer)

                        Contents += "mkdir " & "\\" & remoteComputer & "\c$\temp" + ControlChars.NewLine
                        Contents += "copy /y " & Chr(34) & System.IO.Path.GetDirectoryName(PS.PushPath) & "\ultra106\remove.cmd" & Chr(34) & " " & "\\" & remoteComputer & "\c$\temp\remove.cmd" + ControlChars.NewLine

                        Contents += Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " \\" & remoteComputer & " -s -h -u ^" & Chr(34) & userName & "^" & Chr(34) & " -p ^" & Chr(34) & password & "^" & Chr(34) & " c:\temp\remove.cmd" + ControlChars.NewLine

                        Contents += "call " & Chr(34) & Path & Chr(34) & " " & remoteComputer & " /remove" + ControlChars.NewLine
                        Contents += "del /q /s " & Chr(34) & "\\" & remoteComputer & "\c$\Program Files\Orl\*.*" & Chr(34) + ControlChars.NewLine
                        Contents += "del /q /s " & Chr(34) & "\\" & remoteComputer & "\c$\Program Files\utravnc\drivers\*.*" & Chr(34) + ControlChars.NewLine
                        Contents += "del /q /s " & Chr(34) & "\\" & remoteComputer & "\c$\Program Files\utravnc\plugins\*.*" & Chr(34) + ControlChars.NewLine
                        Contents += "del /q /s " & Chr(34) & "\\" & remoteComputer & "\c$\Program Files\utravnc\*.*" & Chr(34) + ControlChars.NewLine
                        Contents += "del /q /s " & Chr(34) & "\\" & remoteComputer & "\c$\Documents and Settings\All Users\Start Menu\Programs\UltraVNC\*.*" & Chr(34) + ControlChars.NewLine
                        Contents += "del /q /s " & Chr(34) & "\\" & remoteComputer & "\c$\ProgramData\Microsoft\Windows\Start Menu\Programs\UltraVNC\*.*" & Chr(34) + ControlChars.NewLine
                        Contents += "reg delete " & "\\" & remoteComputer & "\HKLM\Software\orl" & " /va /f" + ControlChars.NewLine
                        Contents += "reg delete " & "\\" & remoteComputer & "\HKLM\Software\ultravnc" & " /va /f" + ControlChars.NewLine
                    End If
                End If
            Next
            ' The pause keeps the console open so the output for every host can be read before the
            ' batch deletes itself.
            Contents += "pause" + ControlChars.NewLine
            Contents += "del " & Chr(34) & vncDir & "\uninst.bat" & Chr(34)

            Dim tmrWriter As New StreamWriter(vncDir & "\uninst.bat")
            tmrWriter.Write(Contents)
            tmrWriter.Flush()
            tmrWriter.Close()

            Dim VNCThread As New Thread(AddressOf Me.Launch)
            VNCThread.Start()
        Else
            MsgBox("Please Set up the remote installation options first.  It is under the Tools menu.")
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Shell with Wait set to True blocks this worker thread until uninst.bat exits. A failure to
    ''' start it is reported in a critical message box.
    ''' </summary>
    Private Sub Launch()

        Dim VNCPath As String = System.IO.Path.GetDirectoryName(PS.PushPath)
        '
        ' Launch the scripts
        '
        Try
            Shell(VNCPath & "\uninst.bat", AppWinStyle.NormalFocus, True)
        Catch ex As Exception
            MsgBox(ex.Message.ToString & vbNewLine, MsgBoxStyle.Critical, "Launch Error - VNCScan")
        End Try
        Exit Sub
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
