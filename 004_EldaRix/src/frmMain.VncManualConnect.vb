' Builds and launches a VNC viewer session for one computer, and resolves saved login credentials.
' ConnectToVNCManual finds the viewer executable through FinalVNCPath and the per-computer or
' group overrides. It then picks the host, pings it and collects the password and port. Next it
' writes those settings into a per-computer temp config file through ini.AddToINI and may run a
' group-defined pre-connect action. Finally it hands the command line, config path and wake-on-LAN
' details to a frmConnectStatus window. VNCLoginSettings separately falls back from computer to
' group to global (PS) settings to produce a VNCLogin.
Imports selrolio
Imports selrolio.CommonTypes
Imports selrolio.iPassword
Imports System.Security.Cryptography
Imports System.IO
Imports System.DirectoryServices
Imports System.Windows.Forms.RichTextBox
Imports System.Windows.Forms.ToolStripMenuItem
Imports System.Windows.Forms.Button
Imports System.Timers
Imports System.Management
Imports System.ServiceProcess
Imports Microsoft.Win32
Imports System.Web
Imports SMRTComputer
Imports vbNet
Imports MSTSCLib
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns VNCPath when that file exists; otherwise tries FastPush\vnc7\Ultra\vncviewer.exe
    ''' under ini.RootDrive, returning an empty string if that is missing too. When the fallback is
    ''' found it is stored in both VNCPath and PS.VNCPath, so later calls take the first branch.
    ''' </summary>
    Private Function FinalVNCPath() As String
        If File.Exists(VNCPath) = False Then
            If File.Exists(ini.RootDrive & "\FastPush\vnc7\Ultra\vncviewer.exe") Then
                VNCPath = ini.RootDrive & "\FastPush\vnc7\Ultra\vncviewer.exe"
                PS.VNCPath = ini.RootDrive & "\FastPush\vnc7\Ultra\vncviewer.exe"
                Return ini.RootDrive & "\FastPush\vnc7\Ultra\vncviewer.exe"
            Else
                Return ""
            End If
        Else
            Return VNCPath
        End If

    End Function

    ''' <summary>
    ''' Steps run in order: tmpPath is set and the old file deleted before any key is written, so
    ''' the config holds only this connection's settings.
    ''' </summary>
    Private Sub ConnectToVNCManual(ByVal ComputerName As String, ByVal GroupName As String)

        Dim ScaleNum As Integer
        Dim mac As String
        Dim IP As Object
        Dim strIP As String
        Dim CurrentComputer As String = ComputerName
        Dim tmp As New VNCScanSettings.ClientSettings
        PS.Flush()

        Dim IsGroupOrGlobal As Boolean = ShouldUseIP(CurrentComputer, GroupName)

        ' IP holds the viewer executable path, not an address. The computer's viewer path wins,
        ' then the group's, then FinalVNCPath, which may be empty.
        IP = FinalVNCPath()

        If IO.File.Exists(tmp.ViewerPath(CurrentComputer, GroupName)) Then
            IP = tmp.ViewerPath(CurrentComputer, GroupName)
        ElseIf File.Exists(GroupSettings.ViewerPath(GroupName)) Then
            IP = GroupSettings.ViewerPath(GroupName)
        End If

        ' The host is the computer name unless ShouldUseIP says otherwise. In that case the stored
        ' IP is used, unless it is empty or the placeholder "...", which falls back to the name.
        If IsGroupOrGlobal = False Then
            CurrentServer = ComputerName
        ElseIf tmp.IPAddress(CurrentComputer, GroupName) <> "" And tmp.IPAddress(CurrentComputer, GroupName) <> "..." Then
            CurrentServer = tmp.IPAddress(CurrentComputer, GroupName)
        Else
            CurrentServer = ComputerName
        End If

        If CurrentServer = "" Then
            MsgBox(GetLang("msg15"))
            Exit Sub
        End If

        ' An unreachable host only prompts; answering Yes continues the connection.
        If sPing(CurrentServer) = False Then
            Dim result As MsgBoxResult
            result = MsgBox("I can not ping " & CurrentServer & ".  Would you still like to connect?", MsgBoxStyle.YesNo, "Connecting to " & CurrentServer)
            If result = MsgBoxResult.No Then Exit Sub
        End If

        ' strIP keeps the raw stored address separately from CurrentServer; it drives the MAC
        ' lookup and the status window target.
        strIP = tmp.IPAddress(CurrentComputer, GroupName)

        Dim password As String
        password = tmp.Password(CurrentComputer, GroupName)

        Dim port As String
        port = tmp.PortNum(CurrentComputer, GroupName)

        ' The password comes from the computer first, then the group, then PS.Password, and is
        ' written to the config as returned.
        If password = "" Then password = GroupSettings.Password(GroupName)
        If password = "" Then password = PS.Password


        ' If building the folder or path throws, tmpPath keeps whatever value it already held.
        Try
            Directory.CreateDirectory(ini.RootDrive & "temp")
            tmpPath = ini.RootDrive & "temp\" & tmp.Computer(CurrentComputer, GroupName) & ".tmp"
        Catch ex As Exception
        End Try

        Try
            If File.Exists(tmpPath) Then File.Delete(tmpPath)
        Catch : End Try

        ' Each piece of the switch string becomes an "options" key set to "1". For example,
        ' "-fullscreen -autoscaling" splits into "", "fullscreen " and "autoscaling".
        Dim lstOptions() As String
        If tmp.OverrideCommandLine(CurrentComputer, GroupName) Then
            lstOptions = Split(tmp.CommandLine(CurrentComputer, GroupName), "-")
        Else
            lstOptions = Split(PS.Switches, "-")
        End If


        Dim ctr As Integer
        For ctr = 0 To UBound(lstOptions)
            lstOptions(ctr) = Replace(lstOptions(ctr), "-", "")
            ini.AddToINI("options", lstOptions(ctr), "1", tmpPath)
        Next


        ' UseDSM is read as text. "true" uses the computer's named plugin, with ".dsm" appended,
        ' in the viewer's folder. "false" explicitly disables it. Any other value defers to the
        ' group, which uses msrc4plugin_noreg.dsm; if the group setting is also off, no DSM key is
        ' written.
        Select Case LCase(tmp.UseDSM(CurrentComputer, GroupName))
            Case "true"
                Dim DSMPath As String = tmp.DSMPlugin(CurrentComputer, GroupName)
                ini.AddToINI("options", "DSMPlugin", IO.Path.GetDirectoryName(IP) & "\" & DSMPath & ".dsm", tmpPath)
                ini.AddToINI("options", "UseDSMPlugin", "1", tmpPath)
            Case "false"
                ini.AddToINI("options", "UseDSMPlugin", "0", tmpPath)
            Case Else
                If GroupSettings.UseDSM(GroupName) Then
                    ini.AddToINI("options", "DSMPlugin", IO.Path.GetDirectoryName(IP) & "\" & "msrc4plugin_noreg.dsm", tmpPath)
                    ini.AddToINI("options", "UseDSMPlugin", "1", tmpPath)
                End If
        End Select

        ini.AddToINI("connection", "host", CurrentServer, tmpPath)
        ' An empty port defaults to 5900, and that same value is passed to the status window.
        If port = "" Then port = "5900"
        ini.AddToINI("connection", "port", port, tmpPath)

        ' With MS authentication the VNC password is left out of the config.
        If tmp.UseMSAuth(CurrentComputer, GroupName) = False Then
            ini.AddToINI("connection", "Password", password, tmpPath)
        End If

        ' A proxy is configured only when the group has both a host and a port.
        If GroupSettings.ProxyHost(GroupName) <> "" And GroupSettings.ProxyPort(GroupName) <> "" Then
            ini.AddToINI("connection", "proxyhost", GroupSettings.ProxyHost(GroupName), tmpPath)
            ini.AddToINI("connection", "proxyport", GroupSettings.ProxyPort(GroupName), tmpPath)
            ini.AddToINI("options", "UseProxy", "1", tmpPath)
        End If

        ' If several scale items are checked, the last one wins; with none checked ScaleNum stays
        ' 0 and no ServerScale key is written.
        If mnu11.Checked Then ScaleNum = 1
        If mnu12.Checked Then ScaleNum = 2
        If mnu13.Checked Then ScaleNum = 3
        If mnu14.Checked Then ScaleNum = 4

        If ScaleNum > 0 Then
            ini.AddToINI("options", "ServerScale", ScaleNum, tmpPath)
        End If


        Dim cmdp As String
        Dim strlp As String
        Dim SendWOL As Boolean
        ' For example, prefix "runas" and path C:\v\vncviewer.exe give runas "C:\v\vncviewer.exe".
        ' strlp then points the viewer at the generated config.
        cmdp = Trim(GroupSettings.Prefix(GroupName)) & " """ & IP & """"
        strlp = " /config " & tmpPath

        SendWOL = GroupSettings.SendWOL(GroupName)

        ' A stored MAC wins. Otherwise it is looked up from strIP only when that is a real
        ' address; if not, mac stays unassigned for the wake-on-LAN call.
        If tmp.Mac(CurrentComputer, GroupName) = "" Then
            Dim cn As New clsNetwork.clsStuff
            If strIP <> "..." And strIP <> "" Then
                mac = clsNetwork.clsStuff.GetMac(strIP)
            End If
        Else
            mac = tmp.Mac(CurrentComputer, GroupName)
        End If

        ' The pre-connect action is matched by exact text, and errors are swallowed so the
        ' connection still proceeds. "Install VNC" opens the deploy window without waiting,
        ' routing its status to DeployText.
        Try
            Select Case GroupSettings.BeforeAction(GroupName)
                Case "Do Nothing"
                Case "Start VNC"
                    GlobalAuth(tmp.IPAddress(CurrentComputer, GroupName), SelectedGroup)
                    Dim sNew As New frmRemoteStart
                    sNew.StartService(CurrentServer)

                Case "Install VNC"
                    Dim lst As New ArrayList
                    lst.Add(tmp.IPAddress(CurrentComputer, GroupName))
                    Dim f As New frmDeployVNC(lst, "", GroupName)
                    AddHandler f.StatusText, AddressOf DeployText
                    f.Show()
                    f.BringToFront()
                    f.Focus()
                    f.Select()
                    f.TopMost = True
            End Select

        Catch ex As Exception

        End Try

        Dim connectStatus As New frmConnectStatus
        connectStatus.Show()

        ' With no stored address, the status window targets the computer name.
        If strIP = "..." Or strIP = "" Then strIP = CurrentComputer
        connectStatus.ConnectTo(cmdp, strlp, SendWOL, mac, strIP, port, GroupSettings.TimeOut(GroupName), tmpPath,
                       GroupSettings.AfterAction(GroupName), GroupSettings.CheckConnection(GroupName),
                       CurrentComputer, GroupSettings.AddLogEntry(GroupName), IP, GroupName)

    End Sub

    ''' <summary>
    ''' Shows deployment progress text from frmDeployVNC in sp1.
    ''' </summary>
    Private Sub DeployText(ByVal text As String)
        sp1.Text = text
    End Sub

    
    ''' <summary>
    ''' Checks three tiers in turn: computer, group, then PS. A Windows-logon tier decrypts its
    ''' password keyed by the login name and returns only when both name and password are non-empty.
    ''' Otherwise the tier decrypts the VNC password with a fixed key and returns if that is
    ''' non-empty. Decrypt failures are swallowed, so that tier yields nothing.
    ''' </summary>
    Private Function VNCLoginSettings(ByVal hostname As String, ByVal groupname As String) As VNCLogin

        Dim CurrentSet As VNCLogin
        Dim cur As String
        Dim pass As String
        CurrentSet.UseMsLogin = False

        If gComputer.UseWindowsLogon(hostname, groupname) Then
            cur = gComputer.msLoginName(hostname, groupname)
            Try
                pass = Decrypt(gComputer.msLoginPassword(hostname, groupname), cur)
            Catch ex As Exception
            End Try

            If cur <> "" And pass <> "" Then
                CurrentSet.Username = cur
                CurrentSet.Password = pass
                CurrentSet.UseMsLogin = True
                Return CurrentSet
            End If
        Else
            If gComputer.Password(hostname, groupname) <> "" Then
                Try
                    CurrentSet.Password = Decrypt(gComputer.Password(hostname, groupname), "vncscan")
                Catch : End Try
            End If
            CurrentSet.UseMsLogin = False
            If CurrentSet.Password <> "" Then
                Return CurrentSet
            End If
        End If

        If GroupSettings.UseWindowsLogon(groupname) Then
            cur = GroupSettings.msLoginName(groupname)
            Try
                pass = Decrypt(GroupSettings.msLoginPassword(groupname), cur)
            Catch ex As Exception
            End Try

            If cur <> "" And pass <> "" Then
                CurrentSet.UseMsLogin = True
                CurrentSet.Username = cur
                CurrentSet.Password = pass
                Return CurrentSet
            End If
        Else
            Dim curPass As String = GroupSettings.Password(groupname)
            Try
                If curPass <> "" Then CurrentSet.Password = Decrypt(curPass, "vncscan")
            Catch : End Try

            If CurrentSet.Password <> "" Then
                Return CurrentSet
            End If
        End If

        If PS.UseWindowsLogon Then
            cur = PS.msLoginName
            Try
                pass = Decrypt(PS.msLoginPassword, cur)
            Catch ex As Exception
            End Try

            If cur <> "" And pass <> "" Then
                CurrentSet.Username = cur
                CurrentSet.Password = pass
                CurrentSet.UseMsLogin = True
                Return CurrentSet
            End If
        Else
            ' The global tier is last, so its result is returned even when the password is empty.
            Try
                CurrentSet.Password = Decrypt(PS.Password, "vncscan")
            Catch : End Try
            
        End If


        Return CurrentSet
    End Function


    ''' <summary>
    ''' Delegates to the four-argument overload with False, an empty string and the currently
    ''' selected group.
    ''' </summary>
    Private Sub ConnectToVNC(ByVal ViewOnly As Boolean)
        ConnectToVNC(ViewOnly, False, "", SelectedGroup)
    End Sub


End Class
