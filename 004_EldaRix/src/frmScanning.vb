Imports System.ComponentModel
Imports System.Threading.Tasks

''' <summary>
''' The scan of one group. New(group) scans the group's IP range, New(names, group) the given
''' computers, New(ADPath, group) the computers of the group's Active Directory path. For each host
''' it pings, probes the VNC and RDP ports and looks up the name; the results are stored in the
''' group and reported by BgUpdate, and Completed ends the scan. clsNoBackgroundScanner is the
''' background twin.
''' </summary>
Public Class frmScanning

    Public Event BgUpdate(ByVal group As String, ByVal HostName As String, ByVal VNC As Boolean, ByVal RDP As Boolean, ByVal Ping As Boolean, ByVal Comments As String)
    Public Event Completed(ByVal ScanGroup As String)

    ''' <summary>
    ''' For a scan of named computers: True probes each at its stored address, False looks its
    ''' name up first and stores the address found.
    ''' </summary>
    Public ShouldUseIP As Boolean = False

    Private GroupName As String
    ''' <summary>
    ''' The names to scan; Nothing for a scan of the group's IP range.
    ''' </summary>
    Private Computers As ArrayList
    Private ADPath As String = ""
    Private Started As Boolean = False
    Private Targets As New List(Of ScanTarget)
    Private VNCPort As Integer
    Private RDPPort As Integer
    Private TimeOut As Integer
    Private Threads As Integer
    Private PingEverything As Boolean
    Private DontResolveDNS As Boolean
    Private ResolveMac As Boolean
    Private Done As Integer
    Private FoundCount As Integer

    ''' <summary>
    ''' One address to probe. HostName is empty for an address of the range until its name is
    ''' looked up.
    ''' </summary>
    Private Class ScanTarget
        Public HostName As String = ""
        Public IPAddress As String = ""
        Public Ping As Boolean
        Public VNC As Boolean
        Public RDP As Boolean
        Public Mac As String = ""
    End Class

    Public Sub New(ByVal _GroupName As String)
        InitializeComponent()
        GroupName = _GroupName
    End Sub

    Public Sub New(ByVal _Computers As ArrayList, ByVal _GroupName As String)
        InitializeComponent()
        GroupName = _GroupName
        Computers = _Computers
    End Sub

    ''' <summary>
    ''' The computers of the AD path are added to the group, then the group's computers are
    ''' scanned. The scan starts when the window is shown, or on Start.
    ''' </summary>
    Public Sub New(ByVal _ADPath As String, ByVal _GroupName As String)
        InitializeComponent()
        GroupName = _GroupName
        ADPath = _ADPath
    End Sub

    Private Sub frmScanning_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If ADPath <> "" Then Start()
    End Sub

    Public Sub Start()
        If Started Then Exit Sub
        Started = True
        Me.Text = "Scanning " & GroupName
        Try
            VNCPort = Val(GroupSettings.PortNum(GroupName))
            RDPPort = Val(GroupSettings.RDPPort(GroupName))
            TimeOut = Val(GroupSettings.TimeOut(GroupName))
            Threads = Val(GroupSettings.Threads(GroupName))
            If VNCPort < 1 Then VNCPort = 5900
            If RDPPort < 1 Then RDPPort = 3389
            If TimeOut < 500 Then TimeOut = 500
            If Threads < 1 Then Threads = 1
            PingEverything = (GroupSettings.PingEverything(GroupName) = "True")
            DontResolveDNS = (GroupSettings.DontResolveDNS(GroupName) = "True")
            ResolveMac = (GroupSettings.ResolveMac(GroupName) = "True")

            Dim Ignored As ArrayList = ReadIgnoreList()
            If ADPath <> "" Then
                AddADComputers()
                Computers = GroupSettings.GetComputerNames_AL(GroupName)
            End If
            If Computers Is Nothing Then
                ' The group's IP range, .0 and .255 left out by IPCalc; each count or walk takes an
                ' IPCalc of its own.
                Dim Num As Integer = New vncscan.IPCalculator.IPCalc().CountRange(GroupSettings.StartIP(GroupName), GroupSettings.EndIP(GroupName))
                For Each ip As String In New vncscan.IPCalculator.IPCalc().GetIPs(GroupSettings.StartIP(GroupName), GroupSettings.EndIP(GroupName), Num)
                    If Not Ignored.Contains(ip) Then
                        Dim t As New ScanTarget
                        t.IPAddress = ip
                        Targets.Add(t)
                    End If
                Next
            Else
                For Each c As Object In Computers
                    Dim t As New ScanTarget
                    t.HostName = CStr(c)
                    t.IPAddress = gComputer.IPAddress(t.HostName, GroupName)
                    If t.HostName <> "" And Not Ignored.Contains(t.HostName) And Not Ignored.Contains(t.IPAddress) Then Targets.Add(t)
                Next
            End If
        Catch ex As Exception
            DW("Error setting up the scan of " & GroupName & ": " & ex.ToString)
        End Try
        DW("Scanning " & Targets.Count & " addresses of " & GroupName)
        ProgressBar1.Maximum = Math.Max(Targets.Count, 1)
        lblStatus.Text = "Scanning " & Targets.Count & " addresses..."
        Worker.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' The hosts that scans of the group skip (frmIgnoreList keeps them).
    ''' </summary>
    Private Function ReadIgnoreList() As ArrayList
        Dim lst As New ArrayList
        Try
            Dim Excludes As New clsXML.Settings("Settings", GetClientsPath() & "\" & GroupName & "wf.xml")
            Dim all As String(,) = Excludes.GetSettingAll("Excludes")
            For a As Integer = 0 To UBound(all, 1)
                If all(a, 0) <> "" Then lst.Add(all(a, 0))
            Next
        Catch ex As Exception
        End Try
        Return lst
    End Function

    ''' <summary>
    ''' Adds the computers of the AD path that the group lacks. A failing search leaves the
    ''' group as it is.
    ''' </summary>
    Private Sub AddADComputers()
        Try
            Dim DE As New System.DirectoryServices.DirectoryEntry("LDAP://" & ADPath)
            Try
                Dim Usr() As String = GetUserName(GroupName, "")
                If Usr(0) <> "" Then
                    DE.Username = Usr(0)
                    DE.Password = Usr(1)
                End If
            Catch ex As Exception
            End Try
            Dim Search As New System.DirectoryServices.DirectorySearcher(DE)
            Search.Filter = "(&(objectClass=computer)(objectCategory=computer))"
            Search.SearchScope = DirectoryServices.SearchScope.Subtree
            Search.PageSize = 1000
            Search.PropertiesToLoad.Add("Name")
            Dim Known As ArrayList = GroupSettings.GetComputerNames_AL(GroupName)
            Dim Results As System.DirectoryServices.SearchResultCollection = Search.FindAll
            For Each result As System.DirectoryServices.SearchResult In Results
                Dim Name As String = result.Properties.Item("Name").Item(0).ToString
                If Name <> "" And Not Known.Contains(Name) Then gComputer.AddNewComputer(Name, GroupName)
            Next
            Results.Dispose()
        Catch ex As Exception
            DW("Could not read the computers of " & ADPath & ": " & ex.Message)
        End Try
    End Sub

    Private Sub Worker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles Worker.DoWork
        Dim opts As New ParallelOptions
        opts.MaxDegreeOfParallelism = Threads
        Parallel.ForEach(Targets, opts, Sub(t As ScanTarget, state As ParallelLoopState)
                                            If Worker.CancellationPending Then
                                                state.Stop()
                                                Exit Sub
                                            End If
                                            ProbeHost(t)
                                            Worker.ReportProgress(0, t)
                                        End Sub)
    End Sub

    ''' <summary>
    ''' Runs on the worker threads: network work only, the store is written on the window's
    ''' thread in Worker_ProgressChanged.
    ''' </summary>
    Private Sub ProbeHost(ByVal t As ScanTarget)
        Try
            If t.HostName <> "" And Not ShouldUseIP Then
                Dim ip As String = Selrolio.CoolStuff.ResolveToIP(t.HostName)
                If ip <> t.HostName Then t.IPAddress = ip
            End If
            Dim Address As String = t.IPAddress
            If Address = "" Or Address = "..." Or Address = "0.0.0.0" Then Address = t.HostName
            Try
                t.Ping = sPing(Address)
            Catch ex As Exception
            End Try
            t.VNC = New clsScanOnePort(Address, VNCPort, TimeOut).CheckPort
            t.RDP = New clsScanOnePort(Address, RDPPort, TimeOut).CheckPort
            If t.HostName = "" And (t.Ping Or t.VNC Or t.RDP) Then
                t.HostName = t.IPAddress
                If Not DontResolveDNS Then
                    ' The short name: the first label of what DNS gives back.
                    Dim Name As String = Selrolio.CoolStuff.ResolveToHostName(t.IPAddress)
                    If Name <> "" And Not Net.IPAddress.TryParse(Name, Nothing) Then Name = Split(Name, ".")(0)
                    If Name <> "" Then t.HostName = Name
                End If
            End If
            If ResolveMac And (t.Ping Or t.VNC Or t.RDP) Then t.Mac = clsNetwork.clsStuff.GetMac(Address)
        Catch ex As Exception
            DW("Error scanning " & t.IPAddress & ": " & ex.Message)
        End Try
    End Sub

    Private Sub Worker_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles Worker.ProgressChanged
        Dim t As ScanTarget = CType(e.UserState, ScanTarget)
        Done += 1
        Try
            ProgressBar1.Value = Math.Min(Done, ProgressBar1.Maximum)
            lblStatus.Text = "Scanned " & Done & " of " & Targets.Count & " (" & t.IPAddress & ")"
        Catch ex As Exception
        End Try
        Dim Up As Boolean = t.Ping Or t.VNC Or t.RDP
        Dim Comments As String = ""
        Try
            If Computers Is Nothing Then
                ' A range scan adds the hosts that offer VNC or RDP, and with PingEverything also
                ' those that only answer the ping.
                If Not (t.VNC Or t.RDP Or (t.Ping And PingEverything)) Then Exit Sub
                If Not gComputer.ComputerExists(t.HostName, GroupName) Then
                    gComputer.AddNewComputer(t.HostName, GroupName, t.IPAddress)
                    gComputer.ScanName(t.HostName, GroupName) = GroupName
                End If
            End If
            If t.IPAddress <> "" Then gComputer.IPAddress(t.HostName, GroupName) = t.IPAddress
            gComputer.FoundVNC(t.HostName, GroupName) = t.VNC
            gComputer.HasRDP(t.HostName, GroupName) = t.RDP
            gComputer.Online(t.HostName, GroupName) = Up
            gComputer.LastPolled(t.HostName, GroupName) = Now.ToString
            If Up Then gComputer.LastUp(t.HostName, GroupName) = Now.ToString
            If t.Mac <> "" And t.Mac <> "00-00-00-00-00-00" Then gComputer.Mac(t.HostName, GroupName) = t.Mac
            Comments = gComputer.Comments(t.HostName, GroupName)
            If Up Then
                FoundCount += 1
                Dim itm As New ListViewItem(t.HostName)
                itm.SubItems.Add(t.IPAddress)
                itm.SubItems.Add(t.Ping.ToString)
                itm.SubItems.Add(t.VNC.ToString)
                itm.SubItems.Add(t.RDP.ToString)
                lstFound.Items.Add(itm)
            End If
        Catch ex As Exception
            DW("Error storing the scan of " & t.HostName & ": " & ex.ToString)
        End Try
        RaiseEvent BgUpdate(GroupName, t.HostName, t.VNC, t.RDP, t.Ping, Comments)
    End Sub

    Private Sub Worker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles Worker.RunWorkerCompleted
        If e.Error IsNot Nothing Then DW("Scan of " & GroupName & " failed: " & e.Error.ToString)
        Try
            lblStatus.Text = IIf(Worker.CancellationPending, "Scan stopped. ", "Scan complete. ") & FoundCount & " computers found."
            ProgressBar1.Value = ProgressBar1.Maximum
            cmdStop.Text = "Close"
        Catch ex As Exception
        End Try
        DW("Scan of " & GroupName & " completed")
        RaiseEvent Completed(GroupName)
        ' A scan run without its window frees the window here.
        If Not Me.Visible Then Me.Dispose()
    End Sub

    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        If Worker.IsBusy Then
            Worker.CancelAsync()
            lblStatus.Text = "Stopping..."
        Else
            Me.Close()
        End If
    End Sub

    Private Sub frmScanning_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the window stops the scan; the results found so far stay stored.
        If Worker.IsBusy Then Worker.CancelAsync()
    End Sub
End Class
