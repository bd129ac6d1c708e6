' Runs group scans, licence and trial checks, and update checks from the main form. StartScan
' picks a scan source from the group settings: an IP range, an Active Directory path, or the
' group's stored computer list. StartADScan first merges directory results into the stored list
' and then scans that list. Each scan start resets CaughtEnding and puts a new frmScanning in
' ScanningStatus, whose Completed event runs Ended. CheckTime keeps an encrypted first-run stamp
' in the registry and calls RequestReg when the trial window is out of range; RequestReg waits for
' the register form to close and then re-runs the key checks.
Imports Selrolio.Networking.Utilities, EldaRix.Registry
Imports EldaRix.Forms
Imports System.DirectoryServices
Imports System.IO
Imports EldaRix.VNCScanSettings
Imports System.Security.Cryptography
Imports EldaRix.CommandRunner
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
#Region "Variables"
#End Region
    Private Sub ConnectToSelectedTS()
        DW("Checking RDP Version...")
        ' The remote desktop connection is only attempted when SP() returns True; otherwise the
        ' user only sees the upgrade message.
        If SP() Then
            Connect2RDP_New()
        Else
            MsgBox("Please upgrade to Windows XP SP3 or Windows 7 SP2 for this feature to work")
        End If
    End Sub
    ''' <summary>
    ''' The three tab helpers split RightTab by index: 0 is managed groups, 1 is local network, and
    ''' any index above 1 counts as terminal services.
    ''' </summary>
    Private Function LocalNetworkTabSelected() As Boolean
        If RightTab.SelectedTabIndex = 1 Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Function ManagedGroupsTabSelected() As Boolean
        If RightTab.SelectedTabIndex = 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Function TerminalServicesTabSelected() As Boolean
        If RightTab.SelectedTabIndex > 1 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' iVisible only sets the visibility of the progress form for range and directory scans; the
    ''' stored-list branch always shows it.
    ''' </summary>
    Public Sub StartScan(ByVal iVisible As Boolean, ByVal GroupName As String)
        ' DNS is flushed before every scan, whichever branch runs, so names are looked up fresh
        ' during the scan.
        FlushDNS()
        ' The range branch needs every condition true: the group is not directory-based, start and
        ' end addresses are set, and the port is numeric; any failure falls through to the
        ' directory or stored-list branches.
        If GroupSettings.UseAD(GroupName) = False And GroupSettings.StartIP(GroupName) <> "" And GroupSettings.StartIP(GroupName) <> ("...") And GroupSettings.EndIP(GroupName) <> "" And GroupSettings.EndIP(GroupName) <> "" And GroupSettings.PortNum(GroupName) <> "" And IsNumeric(GroupSettings.PortNum(GroupName)) = True Then

            Try
                Dim sMinIP As Net.IPAddress = Net.IPAddress.Parse(GroupSettings.StartIP(GroupName))
                Dim sMaxIP As Net.IPAddress = Net.IPAddress.Parse(GroupSettings.EndIP(GroupName))
                If BitConverter.ToUInt32(sMinIP.GetAddressBytes().Reverse().ToArray(), 0) >= BitConverter.ToUInt32(sMaxIP.GetAddressBytes().Reverse().ToArray(), 0) Then
                    MsgBox("The Address range is invalid.")
                    Exit Sub
                End If
            Catch ex As Exception
            End Try

            ' Clearing CaughtEnding lets Ended run its event-log check once for this new scan.
            CaughtEnding = False
            LiveLog.WriteEntry("Starting scan for " & GroupName & "...")

            ScanningStatus = New frmScanning(GroupName)
            ScanningStatus.Visible = iVisible
            ScanningStatus.Start()
        Else
            ' The directory branch is taken only when the group uses AD and has a sync path; it
            ' builds the form from that path.
            If GroupSettings.UseAD(GroupName) = True And GroupSettings.SyncADPath(GroupName) <> "" Then
                CaughtEnding = False
                LiveLog.WriteEntry("Starting scan for " & GroupName & "...")
                ScanningStatus = New frmScanning(GroupSettings.SyncADPath(GroupName), GroupName)
                ScanningStatus.Visible = iVisible
            Else
                Dim computernames As New ArrayList
                Dim UseIPEntry As Boolean = False

                ' The group's own UseIP setting wins when True; otherwise the global PS.UseIP
                ' value decides.
                UseIPEntry = GroupSettings.UseIP(GroupName)
                If UseIPEntry = False Then UseIPEntry = PS.UseIP


                computernames = GroupSettings.GetComputerNames_AL(GroupName)
                If computernames.Count > 0 Then
                    CaughtEnding = False
                    LiveLog.WriteEntry("Starting scan for group " & GroupName & "...")
                    ScanningStatus = New frmScanning(computernames, GroupName)
                    ScanningStatus.ShouldUseIP = UseIPEntry
                    ScanningStatus.Start()
                    ScanningStatus.Visible = True
                Else

                    ' With no range, no directory path and an empty computer list, there is
                    ' nothing to scan, so the user is offered the group properties form instead.
                    If MsgBox("There is no scan range for this group and there are no computers to scan.  Do you want to edit the group settings?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                        GroupPropertiesForm = New frmGroupProperties
                        GroupPropertiesForm.EditGroup(GroupName, True)
                        GroupPropertiesForm.Show()


                    End If
                End If

            End If

        End If
    End Sub
    ''' <summary>
    ''' Merges the directory contents into the stored group, then scans the stored list by name,
    ''' since UseIPEntry stays False.
    ''' </summary>
    Public Sub StartADScan(ByVal Path As String, ByVal GroupName As String)
        Dim lComputers As New List(Of ADImportType)
        Dim comps As New ArrayList


        ' The directory path comes from the group settings, not from the Path argument.
        lComputers = GetADComputers(GroupSettings.SyncADPath(GroupName), GroupName)
        Dim tempgpsettings As New clsGroupSettings
        Dim ts As New ClientSettings

        comps = tempgpsettings.GetComputerNames_AL(GroupName)

        ' Computers already in the group only get their comment replaced, and only by a non-empty
        ' description. New ones are added with address 0.0.0.0. Failures while setting a comment
        ' are ignored per computer.
        For Each comp In lComputers
            If comps.Contains(comp.Computername) Then
                Try
                    If comp.Description <> "" Then
                        ts.Comments(comp.Computername, GroupName) = comp.Description
                    End If
                Catch
                End Try
            Else
                ts.AddNewComputer(comp.Computername, GroupName, "0.0.0.0", comp.Description)
            End If
        Next
        ' Refreshing the client list before reading the names again makes the newly added
        ' computers part of this scan.
        RefreshClients()

        Dim computernames As New ArrayList
        Dim UseIPEntry As Boolean = False
        UseIPEntry = False
        computernames = GroupSettings.GetComputerNames_AL(GroupName)

        If computernames.Count > 0 Then
            CaughtEnding = False
            LiveLog.WriteEntry("Starting scan for group " & GroupName & "...")
            ScanningStatus = New frmScanning(computernames, GroupName)
            ScanningStatus.ShouldUseIP = UseIPEntry
            ScanningStatus.Start()
            ScanningStatus.Visible = True
        Else
            If MsgBox("There is no scan range for this group and there are no computers to scan.  Do you want to edit the group settings?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                GroupPropertiesForm = New frmGroupProperties
                GroupPropertiesForm.EditGroup(GroupName, True)
                GroupPropertiesForm.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns one entry per computer object found under the LDAP path, searching the whole subtree
    ''' and sorting by Name; each entry holds the name, description and resolved address.
    ''' </summary>
    Private Function GetADComputers(ByVal Path As String, ByVal GroupName As String) As List(Of ADImportType)
        Dim objEntry As DirectoryEntry
        Dim objDirSearcher As DirectorySearcher
        Dim lComputers As New List(Of ADImportType)
        Dim SearchPath As String

        SearchPath = "LDAP://" & Path

        objEntry = New DirectoryEntry(SearchPath)
        objDirSearcher = New DirectorySearcher()
        objDirSearcher.SearchRoot = objEntry
        objDirSearcher.Filter = ("(&(objectClass=computer)(objectCategory=computer))")
        objDirSearcher.SearchScope = SearchScope.Subtree
        ' Page and size limits of 100000 let one FindAll return large directories in pages rather
        ' than stopping at the server default.
        objDirSearcher.PageSize = 100000
        objDirSearcher.SizeLimit = 100000

        objDirSearcher.PropertiesToLoad.Add("Name")
        objDirSearcher.PropertiesToLoad.Add("description")
        objDirSearcher.Sort.PropertyName = "Name"
        Try


            ' Credentials from GetUserName(GroupName, "") are used when it returns at least two
            ' parts. If it throws, the entry keeps its default credentials.
            Dim usrname() As String = GetUserName(GroupName, "")
            objEntry.Username = usrname(0)
            objEntry.Password = usrname(1)
        Catch ex As Exception

        End Try

        For Each objResult As SearchResult In objDirSearcher.FindAll

            Dim strName As String = objResult.Properties("Name").Item(0).ToString
            Dim strDescription As String
            ' Computers without a description raise on Item(0); the catch turns that into an empty
            ' string.
            Try
                strDescription = objResult.Properties("description").Item(0).ToString
            Catch ex As Exception
                strDescription = ""
            End Try

            Dim ts As ADImportType
            If strName <> "" Then
                ts.Computername = strName
                Dim tIP As String = ResolvetoIP(strName)
                If tIP <> strName Then
                    ts.IPAddress = tIP
                Else
                    ts.IPAddress = "0.0.0.0"
                End If

                ts.Description = strDescription
                lComputers.Add(ts)
            End If

        Next

        Return lComputers

    End Function
    ''' <summary>
    ''' Runs when ScanningStatus raises Completed, with the scanned group name.
    ''' </summary>
    Private Sub Ended(ByVal ScanGroup As String) Handles ScanningStatus.Completed
        Dim i As Integer
        Try
            ' The event-log check runs once per scan start; CaughtEnding is set before the log is
            ' read, so repeated Completed events skip it.
            If CaughtEnding = False Then

                CaughtEnding = True

                Dim writer As New EventLog("System")
                Dim i2 As Integer
                i2 = writer.Entries.Count - 1
                ' Only the six newest System log entries (i2-5 to i2) are checked for event ID
                ' 4226, the condition the message describes. The first match shows the message and
                ' stops the loop. Any exception is passed to DW with its text.
                For i = i2 - 5 To i2
                    If CStr(writer.Entries.Item(i).EventID) = "4226" Then
                        MsgBox("It appears that your computer Is suffering from a limitation of Windows XP after service pack 2 has been applied And it Is preventing VNCScan from locating all of your computers.  This limits the number of outgoing connection attempts before Windows prevents any more for a period of time.  Fortunately, there Is a fix for this And you can download it from our website at http://www.vendor.example.")
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            DW("error while running Ended on frmMain " & ex.ToString)
        End Try

        Try
            ' The visible list is only refilled if the user still has the scanned group selected,
            ' so finishing a background scan does not replace another group's view.
            If SelectedGroup = ScanGroup Then
                FillClientList()
            End If
        Catch

        End Try

        LiveLog.WriteEntry("The IP scan of " & ScanGroup & " completed.")

    End Sub

    ''' <summary>
    ''' Reads the stored Name and SN values, decrypts Name using SN as the key, and accepts it only
    ''' if every check passes. ValidSN must hold, the name must not contain "TBM", and its length
    ''' must equal both the SNInt from mSN.GetName and Ieft(). Its first four upper-case characters
    ''' must match the name part returned by mSN.GetName, and Corr must accept it. Any exception
    ''' returns False.
    ''' </summary>
    Private Function CheckKey1() As Boolean
        Dim RegName As String = "SOFTWARE\VNCScan"
        Dim y As Boolean
        Dim SNOne As String

        Dim SNTwo As String = ""

        ini.rad += d3
        Try
            Dim RootKey1 = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RegName)
            SNOne = RootKey1.GetValue("Name")
            SNTwo = RootKey1.GetValue("SN")
        Catch ex As Exception

        End Try
        Try
            Try
                SNOne = Decrypt(SNOne, SNTwo)
            Catch ex As Exception
                SNOne = ""
            End Try
            ' An empty result covers both a failed decrypt and missing registry values, and it
            ' fails the check at once.
            If SNOne = "" Then
                Return False
            End If
            Name = SNOne
            SN = SNTwo

            If ValidSN(SNOne) = False Then Return False
            If InStr(Name, "TBM") Then
                Return False
            End If

            If Name = "" Or SNTwo = "" Then Return False


            Dim SNMok As String
            Dim SNInt As Integer
            SNMok = mSN.GetName(SNTwo, SNInt)
            mSN.GSN(Name)

            ' y collects failures, so all later checks run and any single failure makes the
            ' function return False.
            y = False

            If Len(Name) <> SNInt Then
                y = True
            Else
                If mSN.GetLeft(UCase(Name), 4) <> UCase(SNMok) Then
                    y = True
                End If
            End If

            If Len(Name) <> Ieft() Then
                y = True
            End If

            If Corr(Name) = False Then
                y = True

            End If
        Catch
            Return False
        End Try

        Return Not (y)
    End Function
    ''' <summary>
    ''' Follows the same steps as CheckKey1, but the length, prefix and Corr checks run on the raw
    ''' registry value SNOne, not on the decrypted name.
    ''' </summary>
    Private Function CheckKey2() As Boolean
        Dim RegName As String = "SOFTWARE\VNCScan"
        Dim SNMok As String
        Dim SNInt As Integer
        Dim y As Boolean

        ini.rad += d3
        Dim SNOne As String = ""
        Dim SNTwo As String = ""
        Dim DecryptedName As String
        Try
            Dim Reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RegName)
            SNOne = Reg.GetValue("Name")
            SNTwo = Reg.GetValue("SN")
        Catch
        End Try
        Try
            DecryptedName = Decrypt(SNOne, SNTwo)
        Catch
            DecryptedName = ""
        End Try

        If DecryptedName = "" Then
            Return False
        End If

        Name = DecryptedName
        SN = SNTwo
        If Not ValidSN(Name) Then
            Return False
        End If
        If InStr(Name, "TBM") Then
            Return False
        End If

        If SNOne = "" Or SNTwo = "" Then Return False
        SNMok = mSN.GetName(SNTwo, SNInt)

        mSN.GSN(SNOne)

        y = False
        If Len(SNOne) <> SNInt Then
            y = True
        Else
            If mSN.GetLeft(UCase(SNOne), 4) <> UCase(SNMok) Then
                y = True
            End If
        End If

        If Len(SNOne) <> Ieft() Then
            y = True
        End If

        If Corr(SNOne) = False Then
            y = True
        End If

        Return Not (y)

    End Function

    ''' <summary>
    ''' Keeps an encrypted year:month:day stamp under the registry key named by Impersonate.i2. The
    ''' first run writes today's stamp and starts a 30-day window.
    ''' </summary>
    Private Sub CheckTime()
        Dim x As String
        Dim y As String = Encrypt(Now.Year.ToString & ":" & Now.Month.ToString & ":" & Now.Day.ToString, "vncscan")

        Dim RN As String = Impersonate.i2
        Dim Reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RN)

        Dim valn As String = "DriverHashv201"

        Try
            Reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RN)
            x = Reg.GetValue(valn)
        Catch

        End Try


        ' No stored stamp means a first run: today's stamp is written and DaysLeft becomes 30.
        If x = "" Then
            Reg.SetValue(valn, y)
            Expires = Now.AddDays(30)
            DaysLeft = Expires.Subtract(Now).Days
            Reg.Flush()
        Else
            Try
                ' Read with the key the stamp is written with (y above).
                x = Decrypt(x, "vncscan")
            Catch
                DaysLeft = 0
                RequestReg()
            End Try

            ' The decrypted stamp is split on ":" into year, month and day to rebuild the start
            ' date.
            Dim z() As String = Split(x, ":")

            Dim CheckDate As New DateTime(z(0), z(1), z(2))
            Expires = CheckDate.AddDays(30)
            ' DaysLeft counts whole days from now until the stamp plus 30; e.g. a stamp 10 days
            ' old gives about 20.
            DaysLeft = Expires.Subtract(Now).Days
            Dim iv As Integer = -120

            ' A stamp older than 150 days (DaysLeft below -120) is replaced with today's, which
            ' restarts a 30-day window.
            If DaysLeft < iv Then
                Reg.SetValue(valn, y)
                Expires = Now.AddDays(30)
                DaysLeft = 30
                Reg.Flush()
            End If


            ' Registration is requested when the window has run out (below 1) or the stamp lies in
            ' the future (above 30).
            If DaysLeft < 1 Or DaysLeft > 30 Then
                RequestReg()
            End If

        End If
    End Sub

    ''' <summary>
    ''' The main form is hidden and disabled and the timer stopped while the register form is open.
    ''' Application.DoEvents keeps messages flowing until that form hides itself.
    ''' </summary>
    Private Sub RequestReg()
        Me.Visible = False
        Me.Enabled = False
        tmReg.Stop()
        tmReg.Enabled = False
        Dim regF As New frmPleaseRegister
        regF.Show()
        While regF.Visible = True
            Application.DoEvents()
        End While

        ' End terminates the whole process when the key check still fails after the register form
        ' closes.
        If CheckKey2() = False Then
            End
            If CheckKey1() = False Then
                End
                tmReg.Enabled = True
                tmReg.Start()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Moves the next-check time five days ahead, downloads a version string, and compares it with
    ''' the product version. If the server version is newer, it shows the update button and marks
    ''' the title. Every exception is swallowed, so failures leave the UI unchanged.
    ''' </summary>
    Private Sub CheckForUpdate()

        Try
            Try
                Dim time As String = PS.NextUpdate
                If time <> "" Then
                    If IsDate(time) Then
                        Dim nextcheck As Date = CDate(time)

                        If Date.Compare(Today, nextcheck) = 0 Then
                        End If
                    Else
                        PS.NextUpdate = Now.AddDays(5).ToString
                    End If

                    PS.NextUpdate = Now.AddDays(5).ToString
                End If

                Dim sUrlToReadFileFrom As Net.WebRequest
                Try
                    sUrlToReadFileFrom = System.Net.WebRequest.Create("http://www.vendor.example/version.txt")
                    If TypeOf (sUrlToReadFileFrom) Is System.Net.HttpWebRequest Then
                        DirectCast(sUrlToReadFileFrom, System.Net.HttpWebRequest).UserAgent = ".Selrolio VEWNM"
                    End If
                Catch ex As Exception
                    DW(ex.ToString)
                End Try

                Dim sResponse As System.Net.WebResponse = sUrlToReadFileFrom.GetResponse
                Dim sLastModified As DateTime
                If TypeOf (sResponse) Is System.Net.HttpWebResponse Then
                    sLastModified = DirectCast(sResponse, System.Net.HttpWebResponse).LastModified
                End If
                Dim sResponseStream As System.IO.Stream = sResponse.GetResponseStream
                ' The response body is read as ASCII and kept in LatestVerson when it is not
                ' empty.
                Dim sStreamReader As System.IO.StreamReader = New StreamReader(sResponseStream, System.Text.Encoding.ASCII)
                Dim potententialnewVersion As String = sStreamReader.ReadToEnd
                If potententialnewVersion <> "" Then
                    LatestVerson = potententialnewVersion
                End If
                Dim dVersionServer As Long
                dVersionServer = Val(Replace(potententialnewVersion, ".", ""))
                Dim dVersionClient As Long = Val(Replace(Application.ProductVersion, ".", ""))

                Dim versionserver1 As String() = Split(potententialnewVersion, ".")
                Dim versionclient1() As String = Split(Application.ProductVersion, ".")
                Dim versionclient2 As Long = versionclient1(0) & versionclient1(1) & versionclient1(2)
                dVersionServer = versionserver1(0) & versionserver1(1) & versionserver1(2)
                ' The first three dotted parts of each version are read as year, month and day.
                ' For example, server 5.2.1 against client 5.1.9 compares 2 Feb year 5 with 9 Jan
                ' year 5, so an update is shown. Fewer than three parts or out-of-range values
                ' throw and end the method quietly.
                Dim datecreated As New DateTime(CInt(versionserver1(0)), CInt(versionserver1(1)), CInt(versionserver1(2)))
                Dim dateinstalled As New DateTime(CInt(versionclient1(0)), CInt(versionclient1(1)), CInt(versionclient1(2)))
                Dim newdate As Date = datecreated.AddYears(3)
                Date.Compare(newdate, Now)
                If datecreated > dateinstalled Then

                    UpdateURL = "http://www.vendor.example/venm-install.exe"
                    LiveLog.WriteEntry("There Is a New version " & dVersionServer & " available at http://www.vendor.example/venm-install.exe")
                    cmdUpdate.Visible = True
                    cmdUpdate.ToolTipText = potententialnewVersion & " Is available for download."
                    ' The suffix is added only once, so repeated checks do not keep lengthening
                    ' the title.
                    If InStr(Me.Text, "New Version Available") = 0 Then
                        Me.Text = Me.Text & " - New Version Available"
                    End If
                Else
                    cmdUpdate.Visible = False
                End If
                sResponse.Close()

                PS.NextUpdate = Now.AddDays(5).ToString
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try
    End Sub


End Class
