' Launches an external VNC viewer for each chosen computer by writing a per-server temporary INI
' config and passing a built command line to a connection-status form. ConnectToVNC forwards to
' ConnectToVNCOld. ConnectToVNCOld first builds its target list, either from the selection in
' lstClients or from the single name or IP passed in. For each computer it then picks the viewer
' executable, chooses host name or IP, checks reachability, reads the stored VNC password and
' fills the config through AddToINI, taking computer settings before group settings before global
' defaults. The shared fields CurrentServer and tmpPath are set once per computer and used by
' every later step, so the order of steps matters.
Imports System.Threading
Imports System.Management
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Net
Imports Microsoft.Win32
Imports System.DirectoryServices.ActiveDirectory
Imports System.DirectoryServices
Imports ListViewEx
Imports System.ServiceProcess
Imports System.Net.NetworkInformation
Imports clsNetwork
Imports Security.Cryptography
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Data.OleDb
Imports clsGroupSettings
Imports System.Windows.Forms.Control


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ViewOnly forces viewonly=1 into the config and ThumbNail applies the thumbnail scale and
    ''' view-only preferences. An empty ComputerName means the list selection is used, and an empty
    ''' GroupName means SelectedGroup is used.
    ''' </summary>
    Private Sub ConnectToVNCOld(ByVal ViewOnly As Boolean, ByVal ThumbNail As Boolean, Optional ByVal ComputerName As String = "", Optional ByVal GroupName As String = "")
        Dim password As String
        Dim SelectedScale As Integer
        ' With no explicit computer and nothing selected in the list, the method returns silently
        ' before touching any status text.
        If ComputerName = "" Then
            If lstClients.SelectedItems.Count < 1 Then
                Exit Sub
            End If
        End If
        Dim IP, Port As String, ViewerPath
        ' When the list selection is used, ComputerName is still empty here, so the message reads
        ' just "Connecting to ...".
        sp1.Text = "Connecting to " & ComputerName & "..."
        LiveLog.WriteEntry("Connecting to " & ComputerName & "...")
        If GroupName = "" Then
            GroupName = SelectedGroup
        End If
        LiveLog.WriteEntry("Running Standard VNC Authentication method")
        Dim tmpMAC As String = ""
        Dim CurrentItem(,) As String
        ' In CurrentItem, column 0 holds the host name, column 1 the IP or 0, and column 2 is 1
        ' when an IP was passed in. ReDim (1, 3) creates two rows, but only row 0 is filled.
        If ComputerName = "" Then
            CurrentItem = GetSelComputers(False)
        Else
            ReDim CurrentItem(1, 3)
            ' When an IP is passed, the host name is looked up within the group, because every
            ' later per-computer setting is keyed by host name.
            If IsRealIP(ComputerName) Then
                CurrentItem(0, 0) = GroupSettings.GetHostNameFromIP(ComputerName, GroupName)
                CurrentItem(0, 1) = ComputerName
                CurrentItem(0, 2) = 1
            Else
                CurrentItem(0, 0) = ComputerName
                CurrentItem(0, 1) = 0
                CurrentItem(0, 2) = 0
            End If
        End If
        ' Rows with an empty host are skipped. In VB a Nothing string compares equal to "", so the
        ' unfilled second row from the ReDim above is skipped too.
        For s As Integer = 0 To UBound(CurrentItem, 1)
            If Not CurrentItem(s, 0) = "" Then
                Dim theHostName As String = CurrentItem(s, 0)
                PS.Flush()
                Dim theShouldUseIP As Boolean = ShouldUseIP(theHostName, GroupName)
                ' Viewer precedence is the computer's own viewer path if that file exists, then
                ' the group's path if that file exists, else FinalVNCPath. For example, a computer
                ' path missing on disk with a group path present gives the group's viewer.
                ViewerPath = FinalVNCPath()
                If File.Exists(gComputer.ViewerPath(theHostName, GroupName)) Then
                    ViewerPath = gComputer.ViewerPath(theHostName, GroupName)
                Else
                    If File.Exists(GroupSettings.ViewerPath(GroupName)) Then
                        ViewerPath = GroupSettings.ViewerPath(GroupName)
                    End If
                End If

                ' CurrentServer is the host name unless ShouldUseIP is true and the stored IP is
                ' non-empty, is not "..." and passes IsRealIP. Every failed check falls back to
                ' the host name.
                If theShouldUseIP = False Then
                    CurrentServer = theHostName
                Else
                    If Not gComputer.IPAddress(theHostName, GroupName) = "" And Not gComputer.IPAddress(theHostName, GroupName) = "..." Then
                        If IsRealIP(gComputer.IPAddress(theHostName, GroupName)) Then
                            CurrentServer = gComputer.IPAddress(theHostName, GroupName)
                        Else
                            CurrentServer = theHostName
                        End If
                    Else
                        CurrentServer = theHostName
                    End If
                End If
                ' Exit Sub here stops the whole loop, so the remaining selected computers are not
                ' connected either.
                If CurrentServer = "" Then
                    MsgBox("You selection did not have a valid hostname or IP address!")
                    Exit Sub
                End If
                ' On a failed ping the user chooses; answering No also leaves the method and skips
                ' all remaining computers.
                If Not sPing(CurrentServer) Then
                    Dim result As Integer = MsgBox("Can not ping. Would you still like to connect to " & CurrentServer, MsgBoxStyle.YesNo, CurrentServer)
                    If result = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
                ' IP keeps the stored address even when CurrentServer is the host name. It is used
                ' later for the MAC lookup and for the status form.
                IP = gComputer.IPAddress(theHostName, GroupName)


                '//////////////////////////////////////////////////////////////////////

                Dim VNCPass As New VNCLogin
                ' The stored password is decoded through strEncPass. Any exception leaves an empty
                ' password and its text is passed to DW, so the connection still proceeds.
                VNCPass = VNCLoginSettings(theHostName, GroupName)
                Try
                    password = strEncPass(VNCPass.Password, False)
                Catch ex As Exception
                    password = ""
                    DW(ex.ToString)
                End Try

                '//////////////////////////////////////////////////////////////////////

                Port = gComputer.PortNum(theHostName, GroupName)
                ' Computers with no stored port default to 5900.
                If Port = "" Then Port = "5900"
                ' The config file lives under the user's application data and is named after
                ' CurrentServer, e.g. "server1.tmp". Deleting it first makes the AddToINI calls
                ' below start from a fresh file; a failed delete is caught and dropped.
                Try
                    tmpPath = Application.UserAppDataPath & "\" & CurrentServer & ".tmp"
                    If File.Exists(tmpPath) Then
                        File.Delete(tmpPath)
                    End If
                Catch ex As Exception
                End Try
                ' The per-computer UseDSM is compared as lowercase text. "true" writes the
                ' computer's plugin name next to the viewer, e.g. plugin "abc" with viewer
                ' C:\VNC\viewer.exe gives C:\VNC\abc.dsm. "false" writes UseDSMPlugin=0. Any other
                ' value, such as empty, defers to the group setting, which uses a fixed plugin
                ' file name.
                Select Case LCase(gComputer.UseDSM(theHostName, GroupName))
                    Case "true"
                        Dim PluginString As String
                        PluginString = gComputer.DSMPlugin(theHostName, GroupName)
                        AddToINI("options", "DSMPlugin", Path.GetDirectoryName(ViewerPath) & "\" & PluginString & ".dsm", tmpPath)
                        AddToINI("options", "UseDSMPlugin", "1", tmpPath)
                    Case "false"
                        AddToINI("options", "UseDSMPlugin", "0", tmpPath)
                    Case Else
                        If GroupSettings.UseDSM(GroupName) Then
                            AddToINI("options", "DSMPlugin", Path.GetDirectoryName(ViewerPath) & "\" & "msrc4plugin_noreg.dsm", tmpPath)
                            AddToINI("options", "UseDSMPlugin", "1", tmpPath)
                        End If
                End Select
                Dim strParams As String
                Dim strArray() As String
                ' Switch source precedence is the computer's override command line, then the
                ' group's switches, then PS.Switches. Each is normalised by turning "/" into "-"
                ' and splitting on "-". For example, "/scale 2 /viewonly" becomes the pieces "",
                ' "scale 2 " and "viewonly".
                If gComputer.OverrideCommandLine(theHostName, GroupName) = True Then
                    strParams = gComputer.CommandLine(theHostName, GroupName)
                    strParams = Replace(strParams, "/", "-")
                    strArray = Split(strParams, "-")
                ElseIf Not GroupSettings.Switches(GroupName) = "" Then
                    strParams = GroupSettings.Switches(GroupName)
                    strParams = Replace(strParams, "/", "-")
                    strArray = Split(strParams, "-")
                Else
                    strParams = PS.Switches
                    strParams = Replace(strParams, "/", "-")
                    strArray = Split(strParams, "-")
                End If

                ' Each piece is trimmed and split on spaces into a name and a value. A piece with
                ' no value throws on Params(1); the catch leaves v empty. The empty leading piece
                ' gives p = "" and is skipped.
                For I As Integer = 0 To UBound(strArray, 1)
                    Try
                        strArray(I) = Trim(strArray(I))
                        strArray(I) = Replace(strArray(I), "-", "")
                        Dim Params() As String = Split(strArray(I), " ")
                        Dim p As String = "", v As String = ""
                        Try
                            p = Params(0)
                            v = Params(1)
                        Catch ex As Exception

                        End Try

                        p = LCase(p)

                        Try
                            If p <> "" Then
                                ' "scale 2" writes scale=2, scale_num=1, scale_den=2 and
                                ' ServerScale=2, a ratio of 1/2. "8bit" turns off autodetect and
                                ' sets 8bit=3. Any other name is written as its own key, with the
                                ' value defaulting to 1, so "viewonly" becomes viewonly=1.
                                Select Case p
                                    Case "scale"
                                        AddToINI("options", "scale", v, tmpPath)
                                        AddToINI("options", "scale_num", "1", tmpPath)
                                        AddToINI("options", "scale_den", v, tmpPath)
                                        AddToINI("options", "ServerScale", v, tmpPath)
                                    Case "8bit"
                                        AddToINI("options", "autodetect", "0", tmpPath)
                                        AddToINI("options", "8bit", "3", tmpPath)
                                    Case Else
                                        If v = "" Then v = 1
                                        AddToINI("options", p, v, tmpPath)
                                End Select
                                ' InStr returns a position, so any name containing "color" is
                                ' treated as true here and turns off autodetect. The colour names
                                ' then map to 8bit codes 1 to 6. These run after the Case Else, so
                                ' "256colors" also writes 256colors=1.
                                If InStr(p, "color") Then
                                    AddToINI("options", "autodetect", "0", tmpPath)
                                End If
                                Select Case p
                                    Case "256colors"
                                        AddToINI("options", "8bit", "1", tmpPath)
                                    Case "64colors"
                                        AddToINI("options", "8bit", "2", tmpPath)
                                    Case "8colors"
                                        AddToINI("options", "8bit", "3", tmpPath)
                                    Case "8greycolors"
                                        AddToINI("options", "8bit", "4", tmpPath)
                                    Case "4greycolors"
                                        AddToINI("options", "8bit", "5", tmpPath)
                                    Case "2greycolors"
                                        AddToINI("options", "8bit", "6", tmpPath)
                                End Select
                            End If
                        Catch ex As Exception
                            MsgBox(ex.ToString)
                        End Try
                    Catch ex As Exception
                    End Try
                Next


                ' The ViewOnly argument adds viewonly even when no switch asked for it.
                If ViewOnly = True Then
                    AddToINI("options", "viewonly", "1", tmpPath)
                End If
                AddToINI("connection", "host", CurrentServer, tmpPath)
                AddToINI("connection", "port", Port, tmpPath)
                ' The password is written into the config only when the computer does not use MS
                ' authentication.
                If gComputer.UseMSAuth(theHostName, GroupName) = False Then
                    AddToINI("connection", "Password", password, tmpPath)
                End If

                ' A proxy is configured only when the group has both a proxy host and a proxy
                ' port.
                If Not GroupSettings.ProxyHost(GroupName) = "" And Not GroupSettings.ProxyPort(GroupName) = "" Then
                    AddToINI("connection", "proxyhost", GroupSettings.ProxyHost(GroupName), tmpPath)
                    AddToINI("connection", "proxyport", GroupSettings.ProxyPort(GroupName), tmpPath)
                    AddToINI("options", "UseProxy", "1", tmpPath)
                End If

                AddToINI("options", "nostatus", "1", tmpPath)
                ' A per-computer scale of "1/1" to "1/4" maps to 1 to 4, and any other text leaves
                ' 0. Without a per-computer scale the menu decides, and the last checked of mnu11
                ' to mnu14 wins.
                SelectedScale = 0
                If Not gComputer.Scale(theHostName, GroupName) = "" Then
                    Select Case gComputer.Scale(theHostName, GroupName)
                        Case "1/1"
                            SelectedScale = 1
                        Case "1/2"
                            SelectedScale = 2
                        Case "1/3"
                            SelectedScale = 3
                        Case "1/4"
                            SelectedScale = 4
                    End Select
                Else
                    If mnu11.Checked Then SelectedScale = 1
                    If mnu12.Checked Then SelectedScale = 2
                    If mnu13.Checked Then SelectedScale = 3
                    If mnu14.Checked Then SelectedScale = 4
                End If
                If ThumbNail = True Then
                    ' For thumbnails, the scale comes from GetRight applied to PS.ThumbnailSize
                    ' and is implicitly converted to Integer.
                    If PS.ThumbnailSize <> "" Then SelectedScale = GetRight(PS.ThumbnailSize, 1)
                    If PS.ThumbViewOnly = True Then
                        AddToINI("options", "viewonly", "1", tmpPath)
                        AddToINI("options", "showtoolbar", "0", tmpPath)
                    End If
                End If
                ' ServerScale is written here only for a positive scale, after any ServerScale
                ' written by a "scale" switch.
                If SelectedScale > 0 Then
                    AddToINI("options", "ServerScale", SelectedScale, tmpPath)
                End If
                AddToINI("options", "ExitCheck", "0", tmpPath)
                AddToINI("options", "Sponsor", "0", tmpPath)
                Dim ViewerConnect As String
                ViewerConnect = Chr(34) & ViewerPath & Chr(34) & " /config " & tmpPath
                Dim PrefixEx As String
                ' PrefixEx is the trimmed group prefix, a space, then the quoted viewer path; an
                ' empty prefix leaves a leading space.
                PrefixEx = Trim(GroupSettings.Prefix(GroupName)) & " " & Chr(34) & ViewerPath & Chr(34)

                Dim FinalCMDString As String
                ' The quoted config path is followed by the original switch text, so switches
                ' reach the viewer both as INI keys and on the command line.
                FinalCMDString = " /config " & Chr(34) & tmpPath & Chr(34)
                If Not strParams = "" Then
                    FinalCMDString = FinalCMDString & " " & strParams
                End If

                Dim SendWOLBool As Boolean = False
                Dim CheckConnectionBool As Boolean
                Dim AfterActionString As String
                ' Without a proxy, wake-on-LAN, the connection check and the after-action come
                ' from the group. The MAC comes from the computer record, or is looked up by IP
                ' through GetMac when the IP is real. With a proxy all three are turned off.
                If GroupSettings.ProxyHost(GroupName) = "" Then
                    SendWOLBool = GroupSettings.SendWOL(GroupName)
                    If gComputer.Mac(theHostName, GroupName) = "" Then
                        Dim clsLocalStuff As New clsNetwork.clsStuff
                        If IsRealIP(IP) Then
                            tmpMAC = clsNetwork.clsStuff.GetMac(IP)
                        End If
                    Else
                        tmpMAC = gComputer.Mac(theHostName, GroupName)
                    End If
                    Try
                        ' BeforeAction is matched as exact text. "Start VNC" runs GlobalAuth on
                        ' the stored IP, then starts the service on CurrentServer. "Install VNC"
                        ' decrypts the group's Windows password with the user name as key and
                        ' deploys to the stored IP. Exceptions from either action are caught, and
                        ' the connection goes ahead anyway.
                        Select Case GroupSettings.BeforeAction(GroupName)
                            Case "Do Nothing"
                            Case "Start VNC"
                                GlobalAuth(gComputer.IPAddress(theHostName, GroupName), GroupName)
                                Dim RemoteServStart As New frmRemoteStart
                                RemoteServStart.StartService(CurrentServer)
                            Case "Install VNC"
                                Dim IPS As New ArrayList
                                IPS.Add(gComputer.IPAddress(theHostName, GroupName))

                                Dim deAdmin As String
                                Dim dePass As String
                                deAdmin = GroupSettings.WindowsUserName(GroupName)
                                If Not deAdmin = "" Then
                                    If Not GroupSettings.WindowsPassword(GroupName) = "" Then
                                        dePass = Decrypt(GroupSettings.WindowsPassword(GroupName), deAdmin)
                                    End If
                                End If
                                Dim Deploy As New frmDeployVNC(IPS, "", "")
                                AddHandler Deploy.StatusText, AddressOf DeployText
                                Deploy.DeployProfile(gComputer.IPAddress(theHostName, GroupName), deAdmin, dePass, GroupSettings.DeploymentGroup(GroupName))
                                LiveLog.WriteEntry("Deploying VNC...")
                                ' After starting the deployment, the loop below pumps UI messages
                                ' with Application.DoEvents for as long as ConnectTimer stays
                                ' enabled.
                                ConnectTimer = New System.Timers.Timer
                                ConnectTimer.Interval = 4000
                                ConnectTimer.Start()

                                While ConnectTimer.Enabled
                                    Application.DoEvents()
                                End While
                                sp1.Text = ""
                        End Select
                    Catch ex As Exception

                    End Try
                    CheckConnectionBool = GroupSettings.CheckConnection(GroupName)
                    AfterActionString = GroupSettings.AfterAction(GroupName)
                Else
                    AfterActionString = ""
                    CheckConnectionBool = False
                    SendWOLBool = False
                End If
                ' A new status form is made for every computer and assigned to the shared field,
                ' so after several computers the field refers to the last one.
                ConnectStatusOld = New frmConnectStatusOld
                Try
                    DW("Final Command Line: " & PrefixEx & FinalCMDString)
                Catch ex As Exception
                    DW(ex.ToString)
                End Try

                ' The status form gets the host name when the stored IP is not a real address.
                If Not IsRealIP(IP) Then
                    IP = theHostName
                End If
                ' CInt and CBool convert the group's TimeOut and AddLogEntry text, so those
                ' settings must hold a number and a Boolean string.
                ConnectStatusOld.ConnectTo(PrefixEx, FinalCMDString, SendWOLBool, tmpMAC, IP, Port, CInt(GroupSettings.TimeOut(GroupName)), tmpPath, AfterActionString, CheckConnectionBool, theHostName, CBool(GroupSettings.AddLogEntry(GroupName)), ViewerPath, GroupName)
            End If
        Next
        ' The early Exit Sub paths above return before this line and leave the status text as it
        ' was set.
        sp1.Text = ""
    End Sub

    ''' <summary>
    ''' Thin wrapper around ConnectToVNCOld. The log line is written only after that call returns
    ''' and does not include GroupName.
    ''' </summary>
    Private Sub ConnectToVNC(ByVal ViewOnly As Boolean, ByVal ThumbNail As Boolean, Optional ByVal ComputerName As String = "", Optional ByVal GroupName As String = "")

        ConnectToVNCOld(ViewOnly, ThumbNail, ComputerName, GroupName)
        DW("Connecting: ConnectToVNCOld(" & CStr(ViewOnly) & "," & CStr(ThumbNail) & "," & ComputerName & ")")
    End Sub

End Class
