Imports EldaRix.Selrolio
Imports EldaRix.Selrolio.DAL
Imports EldaRix.vncscan.clsNetwork
Namespace vncscan
''' <summary>
''' Scans the computers of one group, or of several groups in turn. Results go out only through
''' events; nothing is returned.
''' </summary>
Public Class clsNoBackgroundScanner

    Private GroupName As String
    Private Computers As ArrayList
    Private GroupNames As ArrayList
    Private threaded As Boolean = False
    Private ShouldAbort As Boolean = False
    Private ScanThread As Threading.Thread
    Public GetADFinished As Boolean = False
    Public ADpath As String = "" 'Ad path of the groups sync computers.
    Private WithEvents BackScanner As frmScanning

    Public Event Offline(ByVal IPAdd As String, ByVal mGroupName As String, ByVal vnc As Boolean, ByVal rdp As Boolean, ByVal Windows As Boolean, ByVal HostName As String)
    Public Event OnLine(ByVal IPAdd As String, ByVal mGroupName As String, ByVal vnc As Boolean, ByVal rdp As Boolean, ByVal Windows As Boolean, ByVal HostName As String, ByVal MacAddress As String)
    Public Event Checking(ByVal ipadd As String, ByVal mGroupName As String, ByVal HostName As String)
    Public Event UpdatedIP(ByVal Hostname As String, ByVal NewIP As String, ByVal mGroupName As String, ByVal ComputerHostName As String)
    Public Event completed(ByVal mgroupname As String)
    Public Event Finished()
    Public Sub New(ByVal _GroupName As String)
        GroupName = _GroupName
        Computers = GroupSettings.GetComputerNames(GroupName)
    End Sub

    ''' <summary>
    ''' Computers is not filled here; ScanMultipleGroups loads it for each group in turn.
    ''' </summary>
    Public Sub New(ByVal _GroupNames As ArrayList)
        GroupNames = New ArrayList
        GroupNames = _GroupNames
    End Sub


    Public Sub Abort()
        ShouldAbort = True
        Try
            ScanThread.Abort()
        Catch ex As Exception

        End Try
    End Sub



    ''' <summary>
    ''' Resolves each stored name and writes the address back only when the result differs from the
    ''' name. An error on one name is swallowed so the rest are still tried.
    ''' </summary>
    Private Sub UpdateGroupDNS(ByVal _Group As String)
        Dim i As Integer
        Dim DNSNames As New ArrayList
        'Update DNS entries.
        DNSNames = GroupSettings.GetComputerNames_AL(_Group)

        If DNSNames.Count > 0 Then
            Try
                For i = 0 To DNSNames.Count - 1
                    Try

                        Dim IP As String = ResolveToIP(DNSNames.Item(i))
                        If IP <> DNSNames.Item(i) Then
                            'Update the IP in the DB.
                            gComputer.IPAddress(DNSNames.Item(i), _Group) = IP
                            RaiseEvent UpdatedIP(DNSNames.Item(i), IP, _Group, DNSNames.Item(i))
                        End If

                    Catch ex As Exception

                    End Try
                Next
            Catch ex As Exception

            End Try
        End If
    End Sub


    'Use this function to scan multiple groups ina thread.
    Public Sub ScanMultipleGroups()
        threaded = True
        ScanThread = Threading.Thread.CurrentThread
        Computers = New ArrayList
        ' Flushed once before the loop so every group resolves against fresh DNS answers rather
        ' than cached ones.
        FlushDNS() 'Start with a new DNS cache.
        Try
            For Each itm As String In GroupNames
                If itm <> "" Then
                    GroupName = itm
                    ' A group flagged NoBackgroundScan is skipped entirely, including its DNS
                    ' update.
                    If GroupSettings.NoBackgroundScan(itm) = False Then

                        DW("Updating DNS entries for " & itm)
                        UpdateGroupDNS(itm)
                        ' Names are reloaded after the DNS update, and the scan reads each address
                        ' from the store that UpdateGroupDNS has just written.
                        Computers = GroupSettings.GetComputerNames(itm)
                        'Do the scan.
                        Try
                            If Computers.Count > 0 And ShouldAbort = False Then
                                DW("Background scan starting for " & itm)
                                StartScan()
                            End If

                        Catch ex As Exception

                        End Try

                    End If
                End If

            Next
            ' threaded is set True at the start, so Finished fires once after all groups, unless
            ' an exception leaves the loop early.
            If threaded = True Then RaiseEvent Finished()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Runs on its own thread while StartScan polls GetADFinished for up to 30 seconds. If the
    ''' search throws, GetADFinished stays False and StartScan waits out the full timeout.
    ''' </summary>
    Private Sub GetADComputers()
        GetADFinished = False
        Dim ConnStr As String = "LDAP://" & ADpath
        Dim DE As New System.DirectoryServices.DirectoryEntry(ConnStr)
        Dim Search As New System.DirectoryServices.DirectorySearcher
        Search.SearchRoot = DE
        Search.Filter = "(&(objectClass=computer)(objectCategory=computer))"
        Search.SearchScope = DirectoryServices.SearchScope.Subtree
        ' A nonzero PageSize makes the search paged, so results are not cut off at the server's
        ' per-query limit.
        Search.PageSize = 100000
        Search.SizeLimit = 100000
        Search.PropertiesToLoad.Add("Name")
        Search.Sort.PropertyName = "Name"
        Try
            ' If no stored credentials can be read, the bind uses the current user's identity.
            Dim Usr() As String = GetUserName(GroupName, "")
            DE.Username = Usr(0)
            DE.Password = Usr(1)

        Catch ex As Exception

        End Try
        ' Cleared before filling, so an empty search leaves Computers empty and StartScan neither
        ' prunes nor scans.
        Computers.Clear()
        Dim Results As System.DirectoryServices.SearchResultCollection = Search.FindAll
        For Each result As System.DirectoryServices.SearchResult In Results
            Dim Name As String = result.Properties.Item("Name").Item(0).ToString
            If Name <> "" Then Computers.Add(Name)
        Next
        Results.Dispose()

        GetADFinished = True
    End Sub

    Public Sub StartScan()

        Dim Skip As Boolean = False
        Dim alert As New clsActiveDirectory
        Dim IPAdd As String
        Dim MAC As String

        Try
            Dim RDPPort As Integer = GroupSettings.RDPPort(GroupName)
            Dim VNCPort As Integer = GroupSettings.PortNum(GroupName)
            Dim TimeOut As Integer = GroupSettings.TimeOut(GroupName)
            ADpath = GroupSettings.SyncADPath(Me.GroupName)
            Dim CheckAD As Boolean = GroupSettings.IsADEnabled(GroupName)

            'Get a list of computes in the attached AD path for the group.
            If CheckAD And ADpath <> "" Then
                Dim th As New Threading.Thread(AddressOf Me.GetADComputers)
                th.Start()

                Dim StartT As New Date
                StartT = Now

                GetADFinished = False

                ' Waits at most 30 seconds and keeps the UI responsive. After the timeout the scan
                ' goes on with whatever Computers holds.
                While StartT.AddSeconds(30) > Now And Not GetADFinished

                    Application.DoEvents()
                End While

                ' Stored computers missing from the AD list are deleted. The Count check keeps an
                ' empty result from wiping the whole group.
                If Computers.Count > 0 Then
                    Dim compList As ArrayList = GroupSettings.GetComputerNames_AL(GroupName)
                    For Each c As String In compList
                        If compList.Count > 0 Then
                            If Computers.Contains(c) = False Then
                                GroupSettings.DeleteComputer(GroupName, c)

                            End If
                        End If
                    Next
                End If
            End If

            'Armor against error in group settings.
            If RDPPort < 1 Then RDPPort = 3389
            If VNCPort < 1 Then VNCPort = 5900

            ' Timeout floor of 500 ms.
            If TimeOut < 500 Then TimeOut = 500


            If Computers.Count > 0 Then
                For i = 0 To Computers.Count - 1
                    If ShouldAbort = True Then Exit For
                    Dim _Ping As Boolean = False
                    Dim _vnc As Boolean
                    Dim _rdp As Boolean
                    Dim _windows As Boolean


                    ' A computer flagged NoBackgroundScan is not probed and is reported Offline
                    ' with every flag False.
                    If gComputer.NoBackgroundScan(Computers.Item(i), GroupName) = False Then


                        _windows = False
                        _vnc = False
                        _rdp = False
                        Dim UseDefault As Boolean = False
                        If gComputer.InheritBackgroundScan(Computers.Item(i), GroupName) = False And gComputer.NoBackgroundScan(Computers.Item(i), GroupName) = True Then Skip = True

                        ' Computers that do not inherit use their own bg settings; the others use
                        ' the group's settings.
                        If gComputer.InheritBackgroundScan(Computers.Item(i), GroupName) = False Then UseDefault = True

                        If Skip = False Then
                            'Get the IP.
                            IPAdd = gComputer.IPAddress(Computers.Item(i), GroupName)
                            RaiseEvent Checking(IPAdd, GroupName, Computers.Item(i))
                            'Ping
                            Try
                                If UseDefault Then
                                    ' Ping always waits 2000 ms, not the group TimeOut.
                                    If gComputer.bgPing(Computers.Item(i), GroupName) Then _Ping = My.Computer.Network.Ping(IPAdd, 2000)

                                Else
                                    If GroupSettings.bgPing(GroupName) Then _Ping = My.Computer.Network.Ping(IPAdd, 2000)

                                End If

                            Catch ex As Exception

                            End Try
                            ' Port, Windows and MAC checks run only after a successful ping, so a
                            ' host that blocks ping is never port-checked.
                            If _Ping = True Then
                                Try
                                    If UseDefault Then
                                        If gComputer.bgVNC(Computers.Item(i), GroupName) Then _vnc = New clsScanOnePort(IPAdd, VNCPort, TimeOut).CheckPort

                                    Else
                                        If GroupSettings.bgVNC(GroupName) Then _vnc = New clsScanOnePort(IPAdd, VNCPort, TimeOut).CheckPort

                                    End If
                                Catch ex As Exception

                                End Try
                                Try
                                    If UseDefault Then
                                        If gComputer.bgRDP(Computers.Item(i), GroupName) Then _rdp = New clsScanOnePort(IPAdd, RDPPort, TimeOut).CheckPort
                                    Else
                                        If GroupSettings.bgRDP(GroupName) Then _rdp = New clsScanOnePort(IPAdd, RDPPort, TimeOut).CheckPort
                                    End If

                                Catch ex As Exception

                                End Try

                                Try
                                    _windows = IsWindows(IPAdd)
                                Catch ex As Exception

                                End Try
                                Dim net As New clsNetwork.clsStuff
                                MAC = clsNetwork.clsStuff.GetMac(IPAdd)
                            End If
                        End If
                    Else
                        _vnc = False
                        _rdp = False
                        _windows = False
                    End If

                    If _Ping = True Or _vnc = True Or _rdp = True Then
                        RaiseEvent OnLine(IPAdd, GroupName, _vnc, _rdp, _windows, Computers.Item(i), MAC)
                    Else
                        RaiseEvent Offline(IPAdd, GroupName, _vnc, _rdp, _windows, Computers.Item(i))
                    End If

                Next

            End If

        Catch ex As Exception

        End Try
        ' Always reached, even after an error, because exceptions are caught above. The group's
        ' scanning flag is cleared and completed is raised every time.
        GroupSettings.bgscanning(GroupName) = False
        RaiseEvent completed(GroupName)
    End Sub

    Private Sub BackScanner_BgUpdate(ByVal group As String, ByVal HostName As String, ByVal VNC As Boolean, ByVal RDP As Boolean, ByVal Ping As Boolean, ByVal comments As String) Handles BackScanner.BgUpdate

    End Sub

End Class
End Namespace
