' Handles the main window's menu and list events for a tool that manages computers on a network. A
' timer re-checks the stored registration. The help menu opens web pages or an update dialog. The
' client-list popup menu acts on the selected computers. Most actions take their targets from
' lstClients' selected items, either directly or through GetSelectedComputers and
' SelectedComputers, and pass them with SelectedGroup to other forms or helper classes.
' Session-tab actions cast the selected tab's first child control to one of two remote desktop
' control types, chosen by SP(). Closing the form saves the window and list settings before
' background work stops.
Option Strict Off
Option Explicit On
Imports selrolio.SelectAdContainerDialog
Imports EldaRix.VNCScanSettings
Imports AxMSTSCLib
Imports System.ComponentModel
Imports System.Management
Imports System.Timers
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Application Events"

#Region "Main App Events"

    ''' <summary>
    ''' Runs on each tmReg tick. The app is marked unregistered and CheckTime runs when CheckKey1
    ''' fails, or when the code derived from the stored serial does not match the stored name. If
    ''' the browser is then showing the versioned blog page, its address is rebuilt with DaysLeft
    ''' appended. Otherwise Registered becomes True.
    ''' </summary>
    Private Sub tmReg_Expire(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmReg.Elapsed
        Dim sName As String = ""
        Dim sSN As String = ""
        Dim sCode As String
        Dim lsk As Integer
        Dim bBAD As Boolean
        Try
            ' CreateSubKey opens the key or creates it when absent. Any failure here is swallowed,
            ' and Name and SN stay empty strings.
            Dim RK As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\VNCScan")
            sName = RK.GetValue("Name")
            sSN = RK.GetValue("SN")
        Catch ex As Exception
        End Try

        ' When CheckKey1 is False, the name and serial comparison below is skipped entirely.
        If CheckKey1() = False Then
            Registered = False
            CheckTime()
            Try
                ' InStr returns a 1-based position, or 0 when the text is absent. With Option
                ' Strict Off, any non-zero position counts as True, so this only checks that the
                ' page path appears in the address.
                If InStr(MainBrowser.CurrentAddress, "/www.vendor.example/blog/?ver=") Then
                    Dim sVer As String = Application.ProductVersion
                    ' Registered was set False just above, so this branch depends on CheckTime
                    ' having set it again.
                    If Registered Then
                        PS.DefaultHomepage = "http://www.vendor.example/blog/?ver=" & sVer & ".0." & DaysLeft
                        MainBrowser.CurrentAddress = "http://www.vendor.example/blog/?ver=" & sVer & ".0." & DaysLeft
                    Else
                        Dim sURL As String = "http://www.vendor.example/blog/?ver=" & sVer & "." & DaysLeft
                        PS.DefaultHomepage = sURL
                        MainBrowser.CurrAddress = sURL
                    End If
                End If
            Catch ex As Exception
            End Try
        Else
            ' GetName derives a code from the serial. After the call, lsk is used as the expected
            ' length of the registered name.
            sCode = GetName(sSN, lsk)
            GSN(sCode)
            ' The length check runs first. Only when it passes is the GetLeft result of the
            ' upper-cased name compared with the upper-cased code, so the comparison ignores case.
            If Len(sName) <> lsk Then
                bBAD = True
            Else
                If GetLeft(UCase(sName), 4) <> UCase(sCode) Then
                    bBAD = True
                End If
            End If
            If bBAD Then
                Registered = False
                CheckTime()
                Try
                    If InStr(MainBrowser.CurrentAddress, "www.vendor.example/blog/?ver=") Then
                        Dim sVer As String = Application.ProductVersion
                        If Registered Then
                            PS.DefaultHomepage = "http://www.vendor.example/blog/?ver=" & sVer & ".0." & DaysLeft
                            MainBrowser.CurrentAddress = "http://www.vendor.example/blog/?ver=" & sVer & "." & DaysLeft
                        Else
                            Dim sURL As String = "http://www.vendor.example/blog/?ver=" & sVer & "." & DaysLeft
                            PS.DefaultHomepage = sURL
                            MainBrowser.CurrAddress = sURL
                        End If
                    End If
                Catch ex As Exception
                End Try
            Else
                Registered = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each click opens a new, modeless About window.
    ''' </summary>
    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help6.Click
        Dim f As New frmAbout
        f.Show
    End Sub

    ''' <summary>
    ''' Process.Start hands the address to the shell, which opens the default browser. On failure,
    ''' the exception text is shown.
    ''' </summary>
    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help3.Click
        Try
            System.Diagnostics.Process.Start("http://www.vendor.example/blog")
        Catch ex As Exception
            MsgBox("Could not open the help file.  Please visit http://www.vendor.example" & vbNewLine & vbNewLine & ex.Message)
        End Try
    End Sub

    Private Sub mnuCheckUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help5.Click
        Try
            ' The download form is used only once UpdateURL has been set. Otherwise the downloads
            ' page opens in the browser.
            If Not UpdateURL = "" Then
                Dim f As New frmDownloadNewVersion(UpdateURL)
                f.Show()
            Else
                System.Diagnostics.Process.Start("http://www.vendor.example/venm/downloads/")
            End If
        Catch ex As Exception
            MsgBox("Could not open the version file.  Please visit http://www.vendor.example" & vbNewLine & vbNewLine & ex.Message)
        End Try
    End Sub
#End Region

#Region "Popup Menu"

#Region "General"

    ''' <summary>
    ''' Connects first, then stamps column 8 with the current date and time. The empty Catch covers
    ''' having no selection, or an item with fewer sub-items.
    ''' </summary>
    Private Sub mnuRDP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clients3_5.Click
        ConnectToSelectedTS()
        Try
            lstClients.SelectedItems(0).SubItems(8).Text = Now.ToShortDateString & " " & Now.ToShortTimeString
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnuDelete_Click(ByVal sender as system.object, ByVal e as system.eventargs) Handles DeleteToolStripMenuItem1.Click
        ' nItem is never assigned, so it stays 0 and the single-item path works on the first
        ' selected item.
        Dim nItem As Integer

        Dim nSelected As Integer = lstClients.SelectedItems.Count
        If nSelected > 0 Then
            If nSelected = 1 Then
                ' The bound of 1 gives two slots. Only slot 0 is filled, and slot 1 stays Nothing.
                Dim sGroupSelected(1) As String
                sGroupSelected(0) = lstClients.SelectedItems(nItem).Text
                Try
                    lstClients.SelectedItems.Item(nItem).Remove()
                Catch ex As Exception
                End Try

                DeleteComputers(sGroupSelected, SelectedGroup)
            Else
                ' This holds at least 501 names. Slots past the selection count stay Nothing.
                Dim sGroupSelected(Math.Max(500, nSelected - 1)) As String
                ' Walking from the highest index down means each Remove only drops an item above
                ' the ones still to be read, so their indexes stay valid.
                For i As Integer = nSelected - 1 To 0 Step -1
                    sGroupSelected(i) = lstClients.SelectedItems(i).Text
                    Try
                        lstClients.SelectedItems.Item(i).Remove()
                    Catch ex As Exception

                    End Try
                Next
                DeleteComputers(sGroupSelected, SelectedGroup)
            End If
        End If

        ' This flag is set on every path, including when nothing was selected.
        ShouldRefresh = True

    End Sub

    ''' <summary>
    ''' One handler serves the drive letters C to I. The clicked item's Text reaches the worker only
    ''' as the thread's Name, which is the only value handed to BrowseRemoteDrive here.
    ''' </summary>
    Private Sub mnuCdrive_Click(ByVal sender as system.object, ByVal e as system.eventargs) Handles CToolStripMenuItem.Click, DToolStripMenuItem.Click, EToolStripMenuItem.Click, FToolStripMenuItem.Click, GToolStripMenuItem.Click, HToolStripMenuItem.Click, IToolStripMenuItem.Click
        CheckForServiceAccount()
        Dim t As New System.Threading.Thread(AddressOf BrowseRemoteDrive)
        t.Name = sender.Text
        t.Start()
    End Sub
#End Region

#Region "Thumbnail"
    Private Sub mnuPing_Click(ByVal sender as system.object, ByVal e as system.eventargs) Handles Clients13.Click
        Dim SelectedTab As Integer = RightTab.SelectedTabIndex
        ' Acts only on the client list tab (index 0). ping -t runs until its console window is
        ' closed, and it targets the address in column 1 of the first selected item.
        If SelectedTab = 0 Then
            If Not lstClients.SelectedItems.Count > 0 Then Exit Sub
            Dim sComputer As String = lstClients.SelectedItems(0).SubItems(1).Text
            Shell("ping -t " & lstClients.SelectedItems(0).SubItems(1).Text, AppWinStyle.NormalFocus)
        End If
    End Sub

    Private Sub mnuStartService_Click(ByVal sender as system.object, ByVal e as system.eventargs) Handles Clients1_3_1.Click
        MyfrmService = new frmRemoteStart

        Dim sGroupSelected() As String
        ' GetSelectedComputers is called with True. Each non-empty name then gets its own clsWMI,
        ' asked to start the service. The names are handled one after another on the UI thread, so
        ' the menu does not return until all of them are done.
        sGroupSelected = GetSelectedComputers(True)
        If sGroupSelected.GetLength(0) > 0 Then
            Dim i As Integer
            Dim sComputer As String
            For i = 0 To UBound(sGroupSelected)
                sComputer = sGroupSelected(i)
                If Not sComputer = "" Then
                    Dim oWMI As New EldaRix.Selrolio.clsWMI(sComputer)
                    oWMI.ControlVNCService("start")
                End If

            Next
        End If
    End Sub

    Private Sub mnuStopService_Click(ByVal sender as system.object, ByVal e as system.eventargs) Handles Clients1_3_2.Click
        MyfrmService = new frmRemoteStart

        Dim sGroupSelected() As String
        ' Same flow as the start handler, but each computer's service is asked to stop.
        sGroupSelected = GetSelectedComputers(True)
        If sGroupSelected.GetLength(0) > 0 Then
            Dim i As Integer
            Dim sComputer As String
            For i = 0 To UBound(sGroupSelected)
                sComputer = sGroupSelected(i)
                If Not sComputer = "" Then
                    Dim oWMI As New EldaRix.Selrolio.clsWMI(sComputer)
                    oWMI.ControlVNCService("stop")
                End If

            Next
        End If
    End Sub

    Private Sub mnuReboot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clients2_7.Click
        Dim ar As Collections.ArrayList
        Dim sGroupSelected() As String
        sGroupSelected = GetSelectedComputers(True)
        ' If() turns a Nothing result into an empty array, so the reboot wizard always receives an
        ' ArrayList, possibly an empty one.
        ar = New ArrayList(If(sGroupSelected, New String() {}))
        RebootForm = New frmRebootWizard(ar, SelectedGroup)
        RebootForm.Show()
    End Sub

    Private Sub RebootThreadOLD()
        ' Reads the target from the RebootComputer field, which must be set before this runs.
        Dim PC As String = RebootComputer
        Dim objWMIService As Management.ManagementScope
        Dim objPath As New Management.ManagementPath
        Dim objQuery As Management.ObjectQuery
        Dim objSearcher As Management.ManagementObjectSearcher
        Dim objOperatingSystems As Management.ManagementObjectCollection
        Dim objOperatingSystem As Management.ManagementObject
        Dim arr() As String

        ' With Resume Next, each failing statement is skipped and the next one runs. If the
        ' connection fails, the collection stays Nothing and the loop does nothing.
        On Error Resume Next

        objQuery = New Management.ObjectQuery("SELECT * FROM Win32_OperatingSystem")
        ' Builds the remote path \\name\root\cimv2, so the query runs against that computer's
        ' Win32_OperatingSystem class.
        objPath.Path = "\\" & PC & "\root\cimv2"
        objWMIService = New Management.ManagementScope(objPath)
        objSearcher = New Management.ManagementObjectSearcher(objWMIService, objQuery)
        objQuery = Nothing
        objWMIService = Nothing
        objOperatingSystems = objSearcher.Get()

        ' For each operating system object returned, a continuous ping window is opened and then
        ' the WMI Reboot method is invoked, so the ping window shows the computer going down and
        ' coming back.
        For Each objOperatingSystem In objOperatingSystems
            Shell("ping -t " & PC, AppWinStyle.NormalFocus)
            objOperatingSystem.InvokeMethod("Reboot", arr)
            MsgBox(PC & " is rebooting.")
        Next
        objOperatingSystem = Nothing
    End Sub

    Private Sub mnuSendMessage_Click(ByVal sender as system.object, ByVal e as system.eventargs) Handles Clients1_5.Click
        Dim sComputerName As String
        If lstClients.SelectedItems.Count > 0 Then
            Dim SelectedTab As Integer = RightTab.SelectedTabIndex
            If SelectedTab = 0 Then
                ' Names are only collected on the list tab. Each name is followed by a comma, so
                ' two selections give "PC1,PC2,". On another tab, ComputerName stays Nothing.
                For n As Integer = 0 To lstClients.SelectedItems.Count - 1
                    sComputerName = sComputerName & lstClients.SelectedItems(n).Text & ","
                Next
            End If
            Dim f As New frmNetSendMessage
            f.ComputerName = sComputerName
            f.Show()
        End If
    End Sub

    Private Sub mnuProperties_Click(ByVal sender as system.object, ByVal e as system.eventargs) Handles EditToolStripMenuItem1.Click
        ' And evaluates both sides. The Try below exits if the selected item or the group cannot
        ' be read.
        If lstClients.SelectedItems.Count > 0 And Not SelectedGroup = "" Then
            Dim nItem As Integer = lstClients.SelectedItems(0).Index
            Dim sName As String
            Dim sGroup As String
            Try
                sGroup = SelectedGroup
                sName = lstClients.SelectedItems(0).Text
            Catch
                Exit Sub
            End Try

            ComputerPropertiesForm = New frmComputerProperties
            ComputerPropertiesForm.init(sName, sGroup)
        End If
    End Sub

    Private Sub mnuRefreshClients_Click(ByVal sender as system.object, ByVal e as system.eventargs) Handles View6.Click
        Dim SelectedTab As Integer = RightTab.SelectedTabIndex
        If SelectedTab = 0 Then
            RefreshClients()
        End If
    End Sub

    Private Sub mnuReScan_Click(ByVal sender as system.object, ByVal e as system.eventargs)
        ' Rescans only when GroupSelected() reports a selection and the group name is non-empty.
        If GroupSelected() Then
            If Not SelectedGroup = "" Then
                StartScan(True, SelectedGroup)
            End If
        End If
    End Sub

    Private Sub mnuDeleteGroup_Click(ByVal sender as system.object, ByVal e as system.eventargs) Handles Groups10.Click
        Try
            If Not SelectedGroup = "" Then
                ' The prompt is built from the localized text msg13 plus the group name and "?".
                ' Deletion happens only when Yes is chosen, and any exception is swallowed.
                If MsgBox(GetLang("msg13") & SelectedGroup & "?", MsgBoxStyle.YesNo, GetLang("msg14")) = MsgBoxResult.Yes Then
                    DeleteGroup(SelectedGroup)
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub mnuRestartServices_Click(ByVal sender as system.object, ByVal e as system.eventargs) Handles Groups4_1.Click
        If lstClients.Items.Count > 0 Then
            ' This holds at least 7065 computers, one slot per list item. Unused slots stay Nothing.
            Dim service(Math.Max(7064, lstClients.Items.Count - 1)) As String
            Dim i As Integer
            For i = 0 To lstClients.Items.Count - 1
                Dim sName As String = lstClients.Items(i).Text
                service(i) = sName
            Next
            ' The form becomes an MDI child of this form's parent and is shown before
            ' RestartService, so its progress is visible.
            MyMassService = New frmMassRestart
            MyMassService.MdiParent = Me.ParentForm
            MyMassService.Show()
            MyMassService.RestartService(service)
            ' The handler blocks here, pumping messages until the mass form hides itself. Other
            ' events, including other menu clicks, can run inside this loop.
            Do While MyMassService.Visible = True
                Application.DoEvents()
            Loop
        End If
    End Sub

    Private Sub mnuStopServices_Click(ByVal sender as system.object, ByVal e as system.eventargs) Handles Groups4_2.Click
        If lstClients.Items.Count > 0 Then
            ' Sized like the restart handler, with at least 7065 slots and one per list item.
            ' Unused slots stay Nothing, and StopService receives the whole array.
            Dim service(Math.Max(7064, lstClients.Items.Count - 1)) As String
            Dim i As Integer
            For i = 0 To lstClients.Items.Count - 1
                Dim sName As String = lstClients.Items(i).Text
                service(i) = sName
            Next
            MyMassService = New frmMassRestart
            MyMassService.MdiParent = Me.ParentForm
            MyMassService.Show()
            MyMassService.StopService(service)
            Do While MyMassService.Visible = True
                Application.DoEvents()
            Loop
        End If
    End Sub

    Private Sub mnuStartServices_Click(ByVal sender as system.object, ByVal e as system.eventargs) Handles Groups4_3.Click
        If lstClients.Items.Count > 0 Then
            ' Same sizing as above; the array is passed to StartService, then the same wait loop
            ' follows.
            Dim service(Math.Max(7064, lstClients.Items.Count - 1)) As String
            Dim i As Integer
            For i = 0 To lstClients.Items.Count - 1
                Dim sName As String = lstClients.Items(i).Text
                service(i) = sName
            Next
            MyMassService = New frmMassRestart
            MyMassService.MdiParent = Me.ParentForm
            MyMassService.Show()
            MyMassService.StartService(service)
            Do While MyMassService.Visible = True
                Application.DoEvents()
            Loop
        End If
    End Sub

    Private Sub MenuItem8_Click(ByVal sender as system.object, ByVal e as system.eventargs) Handles Groups6.Click
        DeployVNCToGroup
    End Sub

    Private Sub mnuHTML_Click(ByVal sender as system.object, ByVal e as system.eventargs) Handles Groups8.Click
        ' Exports only when a group is selected. The export form receives just the group name.
        If Not SelectedGroup = "" Then
            Dim f As New frmExport
            f.Start(SelectedGroup)
        End If
    End Sub

#End Region

#End Region

#End Region

    Private Sub lstClients_AfterLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lstClients.AfterLabelEdit
    End Sub
    Private Sub lstClients_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstClients.Click
        ' A single click only marks the selection as changed.
        SelectedClientChanged = True
    End Sub

    Private Sub lstClients_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstClients.DoubleClick
        ' Connects to the first selected item, then stamps its column 8 with the current date and
        ' time, like the RDP menu item.
        lstClientsClicked()
        Try
            lstClients.SelectedItems(0).SubItems(8).Text = Now.ToShortDateString & " " & Now.ToShortTimeString
        Catch ex As Exception
        End Try
        SelectedClientChanged = True
    End Sub

    Private Sub lstClientsClicked()
        ' SelectedItems(0) throws if nothing is selected, and nothing here catches it.
        Connect(lstClients.SelectedItems(0).Text, SelectedGroup)
    End Sub

    Private Sub lstClients_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lstClients.ItemDrag
        ' The dragged item is kept in m_tnSource and offered as a copy-only drag.
        m_tnSource = e.Item
        DoDragDrop(m_tnSource, DragDropEffects.Copy)
    End Sub


    Private Sub mnuBrowse_Click(ByVal sender as system.object, ByVal e as system.eventargs) Handles Clients8_1.Click
        Dim sComputers() As String = GetSelectedComputers(True)
        Try
            ' Opens one Explorer window per non-empty name. The /e switch and the quoted UNC root
            ' "\\name" are used. A failure for one computer is skipped so the others still open.
            If sComputers.Length > 0 Then
                For i As Integer = 0 To UBound(sComputers)
                    If Not sComputers(i) = "" Then
                        Try
                            Dim fs As New clsFileShares
                            fs.Path = "explorer.exe"
                            fs.Args = "/e,""\\" & sComputers(i) & """"
                            fs.Open
                        Catch
                        End Try
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnuWOL_Click(ByVal sender as system.object, ByVal e as system.eventargs)
    End Sub

    ''' <summary>
    ''' The window size and state and the list layout are saved and the tray icon hidden; the
    ''' timers and the background scan are stopped, and the window then closes (Application.Run
    ''' returns).
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.FormClosing
        Try
            ' The window state is stored under two settings, WindowState and MainForm_WindowState.
            PS.WindowState = WindowState
            PS.Window_Height = Me.Size.Height
            PS.Window_Width = Me.Size.Width
            PS.MainForm_WindowState = Me.WindowState
            SaveListViewSettings()
            PS.Flush()
            TrayIcon.Visible = False
        Catch ex As Exception
        End Try
        ' Sits outside the Try, so background work stops even if saving the settings threw.
        StopBackgroundWork()
    End Sub

    ''' <summary>
    ''' The tab menu's Close Tab closes the selected tab as the tab strip's own close does:
    ''' RightTab_TabItemClose closes a session (whose ShouldClose drops its tab and its entry in
    ''' tabs.xml) or a thumbnails tab, and leaves the managed list tab open.
    ''' </summary>
    Private Sub mnuCloseTerminalSession_Click(ByVal sender as system.object, ByVal e as system.eventargs) Handles Tabs3.Click
        RightTab_TabItemClose(RightTab, New DevComponents.DotNetBar.TabStripActionEventArgs)
    End Sub

    Private Sub mnuFullScreen_Click(ByVal sender as system.object, ByVal e as system.eventargs) Handles Tabs1.Click
        ' Tab 0 is the client list, so only later tabs are treated as sessions.
        If RightTab.SelectedTabIndex > 0 Then
            ' SP() decides which RDP control type the tab hosts. With SP() the tab holds the
            ' SelrolioRDP that Connect2RDP_New placed at Controls(0), and its RDP control.
            If SP() Then
                CType(RightTab.Tabs(RightTab.SelectedTabIndex).AttachedControl.Controls(0), RDPNew.SelrolioRDP).RDP.FullScreen = True
            Else
                CType(RightTab.Tabs(RightTab.SelectedTabIndex).AttachedControl.Controls(0), AxMsRdpClient3).FullScreen = True
            End If
        End If
    End Sub

    Private Sub mnuSendNote_Click(ByVal sender as system.object, ByVal e as system.eventargs) Handles Help4.Click
        Try
            ' A mailto address makes the shell open the default mail client. The error text comes
            ' from the localized msg22.
            System.Diagnostics.Process.Start("mailto:support@vendor.example")
        Catch ex As Exception
            MsgBox(GetLang("msg22") & ex.Message)
        End Try
    End Sub

    Private Sub mnuReconnect_Click(ByVal sender as system.object, ByVal e as system.eventargs) Handles Tabs2.Click
        Try
            Dim currentTab As DevComponents.DotNetBar.TabItem = RightTab.Tabs(RightTab.SelectedTabIndex)
            If SP() Then
                ' The session's own reconnect: it disconnects and connects again at the tab's size.
                CType(RightTab.Tabs(RightTab.SelectedTabIndex).AttachedControl.Controls(0), RDPNew.SelrolioRDP).connect()
            Else
                ' Without SP(), the tab's ActiveX client is asked to Connect directly. Any
                ' failure, such as a tab whose first control is neither type, ends in the message
                ' box below.
                CType(RightTab.Tabs(RightTab.SelectedTabIndex).AttachedControl.Controls(0), AxMsRdpClient3).Connect()
            End If
        Catch ex As Exception
            MsgBox("Could not reconnect.  Error: " & ex.Message)
        End Try

    End Sub

    Private Sub mnuProcesses_Click(ByVal sender as system.object, ByVal e as system.eventargs) Handles Clients2_3.Click
        CheckForServiceAccount()
        Dim sGroupSelected() As String
        Dim sComputer As String
        Try
            ' Only the first selected computer is used. For an empty array, the inner Catch leaves
            ' sComputer as Nothing, which equals "" in VB, so no form opens.
            sGroupSelected = GetSelectedComputers(True)
            Try
                sComputer = sGroupSelected(0)
            Catch ex As Exception

            End Try

        Catch ex As Exception
            ex.ToString
            Exit Sub
        End Try
        If Not sComputer = "" Then
            Try
                Dim fP As New frmProcesses
                fP.OpenComputer(sComputer, SelectedGroup)
                fP.Show()
            Catch ex As Exception

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Works in two passes. First, one lComputer is made per selected item, from columns 0, 1 and
    ''' 5. Then each entry's Address is resolved, optionally pinged and authenticated, and stored
    ''' back at its index.
    ''' </summary>
    Private Function SelectedComputers(ByVal Authenticate As Boolean) As ArrayList
        Dim m_Return As New ArrayList

        Dim i As Integer
        Try
            ' With no selection, i is -1, both loops run zero times, and an empty list is
            ' returned.
            i = lstClients.SelectedItems.Count - 1
        Catch ex As Exception

        End Try

        Try
            For n As Integer = 0 To i
                Dim nComputerData As lComputer
                ' A failed read leaves the remaining fields at their defaults, but the entry is
                ' still added.
                Try
                    nComputerData.HostName = lstClients.SelectedItems(n).Text
                    nComputerData.IPAddress = lstClients.SelectedItems(n).SubItems(1).Text
                    nComputerData.Comment = lstClients.SelectedItems(n).SubItems(5).Text
                Catch ex As Exception

                End Try

                m_Return.Add(nComputerData)
            Next
        Catch ex As Exception

        End Try

        Try
            i = m_Return.Count - 1
        Catch ex As Exception

        End Try

        Dim m as new clsGeneral
        For X As Integer = 0 To i
            Dim nComputerData As lComputer = m_Return(X)
            nComputerData.UseIP = False
            ' Address is set only when an IP is present. ShouldUseIP then picks between the IP
            ' column and the host name. With an empty IP, Address keeps its default and UseIP
            ' stays False.
            If Not nComputerData.IPAddress = "" Then
                Dim objSettings As New EldaRix.VNCScanSettings.ClientSettings
                If objSettings.ShouldUseIP(nComputerData.HostName, SelectedGroup) Then
                    nComputerData.UseIP = True
                    nComputerData.Address = nComputerData.IPAddress
                Else
                    nComputerData.UseIP = False
                    nComputerData.Address = nComputerData.HostName
                End If
            End If
            ' With PingFirst on, sPing gets the IP column text and its result gates
            ' authentication. With it off, every entry counts as reachable.
            If PS.PingFirst Then
                LiveLog.WriteEntry("Pinging " & nComputerData.Address)
                nComputerData.Pinged = sPing(nComputerData.IPAddress)
            Else
                nComputerData.Pinged = True
            End If

            If nComputerData.Pinged Then
                ' GlobalAuth runs only for reachable entries when Authenticate is True. It
                ' receives the host name, the group and the resolved address.
                If Authenticate Then
                    LiveLog.WriteEntry("Authenticating with " & nComputerData.Address)
                    GlobalAuth(nComputerData.HostName, SelectedGroup, nComputerData.Address)
                End If
            End If
            m_Return.Item(X) = nComputerData
        Next

        ' Clears the sp1 text once all entries are processed.
        sp1.Text = ""

        Return m_Return

    End Function

End Class
