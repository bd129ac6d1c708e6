' Loads one host's stored settings for a scan into this properties window and, on OK, writes every
' control back to the store. The store is mComputer, keyed by host name and scan name. init
' decides whether the host is new or existing. A new host gets FillDefaultValues; an existing one
' gets FillValues, which reads each stored property. Show then raises Load, which starts
' FillCommands on a worker thread to fill the command list. btnOK_Click validates the name,
' renames if needed, saves, raises RefreshLists and closes. The methods share ComputerName,
' m_CurrScanName, NewComputer, CurrLabelIndex, IconCount and MyCompany.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.ServiceProcess
Imports clsBTVNCImports.clsSockManage
Imports System.Management
Imports System.IO
Imports PureComponents.EntrySet
Imports EldaRix.Selrolio
Imports EldaRix.BTML
Partial Public Class frmComputerProperties
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' An empty _ComputerName is the signal for a new host. The window then shows the name "New
    ''' Computer" and only becomes a real entry when OK saves it. m_CurrScanName is set first
    ''' because FillValues reads it for every lookup. Any exception during setup shows the message
    ''' and closes the form.
    ''' </summary>
    Public Sub init(ByVal _ComputerName As String, ByVal _ScanName As String)
        Try
            m_CurrScanName = _ScanName
            If _ComputerName = "" Then
                NewComputer = True
                ComputerName = "New Computer"
            Else
                ComputerName = _ComputerName
                NewComputer = False
            End If
            If NewComputer = False Then
                Me.Text = _ComputerName & " properties (" & _ScanName & ")"
                ' An existing host's fields are filled before Show, on the window's own thread: filled
                ' from another thread while Show creates them, Mono's text boxes broke the window.
                FillValues()
            Else
                Me.Text = "New Computer for " & _ScanName
                FillDefaultValues()
            End If
            ' Show raises the Load event, so frmComputerProperties_Load and the command-list
            ' thread run only after the fields above are filled.
            Me.Show()
        Catch ex As Exception
            MsgBox("Can not set up database.  Probably a bad file path." & vbCrLf & ex.ToString)
            Me.Close()
        End Try


    End Sub

    Private Sub FillComputerStuff()
        Try
            Dim myWMI As New clsWMI(ComputerName)
            If myWMI.OsName <> "" Then

                Dim sSeparator() As String = Strings.Split(myWMI.OsName, "|")
                Try
                    Dim sOS As String = sSeparator(0)
                    Dim sSP As String = sSeparator(1)
                Catch
                End Try
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Each .ico file in the icons folder under the startup path becomes one image, at the same
    ''' index as its position in the array. IconCount is UBound, the last index, not the count. With
    ''' 12 icon files the spinner range is 0 to 11, which matches the valid ImageIndex values of the
    ''' preview.
    ''' </summary>
    Private Sub FillDefaultValues()
        Dim DirInfo As System.IO.DirectoryInfo
        DirInfo = New DirectoryInfo(Application.StartupPath & "\icons")

        Dim FileArray() As System.IO.FileInfo
        FileArray = DirInfo.GetFiles("*.ico")
        For i = 0 To UBound(FileArray)
            Dim currIcon As Icon
            currIcon = New Drawing.Icon(FileArray(i).FullName)
            LargeImageList.Images.Add(currIcon)
        Next
        IconCount = UBound(FileArray)
        lblPreview.ImageList = LargeImageList
        txtIconNumber.Minimum = 0
        txtIconNumber.Maximum = IconCount
        txtIconNumber.Value = CurrLabelIndex
        lblPreview.ImageIndex = CurrLabelIndex
        txtHostName.Text = ComputerName
        IP1.Value = "0.0.0.0"
        StartIP = "0.0.0.0"
        ' 5900 and 3389 are the standard VNC and RDP ports, used as defaults for a new host.
        txtPortNumber.Text = "5900"
        txtRDPPort.Text = "3389"
        ' The six built-in actions go in first, at indexes 0 to 5. Named commands from the
        ' Commands settings file follow. Only sections whose Name setting is non-empty are added,
        ' so nameless sections never appear.
        AddLaunchActions()

        Dim MySettings As New clsXML.Settings("Commands", GetCommandsPath)

        Dim myArray As Array
        myArray = MySettings.GetSectionNames
        If myArray.Length > 0 Then

            For i = 0 To UBound(myArray)

                If MySettings.GetSettingStr(myArray(i), "Name", "") <> "" Then

                    cmbLaunchAction.Items.Add(MySettings.GetSettingStr(myArray(i), "Name", ""))
                End If
            Next

        End If
        Try
            ' Index 0 is "VNC Viewer", the first built-in action. It becomes the default launch
            ' action for a new host.
            cmbLaunchAction.SelectedIndex = 0

        Catch ex As Exception

        End Try
        FillCompanies()


        Me.UseWaitCursor = False
    End Sub
    ''' <summary>
    ''' The list is cleared first so calling this again does not duplicate entries. FillValues
    ''' matches the stored ConnectAction against these exact strings, so changing a string here
    ''' stops hosts saved with the old text from being selected.
    ''' </summary>
    Private Sub AddLaunchActions()
        cmbLaunchAction.Items.Clear()
        cmbLaunchAction.Items.Add("VNC Viewer")
        cmbLaunchAction.Items.Add("Terminal Services Client")
        cmbLaunchAction.Items.Add("Telnet (Putty)")
        cmbLaunchAction.Items.Add("SSH (Putty)")
        cmbLaunchAction.Items.Add("Web Browser (80)")
        cmbLaunchAction.Items.Add("Web Browser (443)")
    End Sub
    ''' <summary>
    ''' On Error Resume Next skips any failing statement and carries on with the next one. A missing
    ''' or malformed stored value therefore leaves that one control at its designer default instead
    ''' of aborting the whole load. Every value comes from mComputer, keyed by ComputerName and
    ''' m_CurrScanName.
    ''' </summary>
    Private Sub FillValues()
        On Error Resume Next
        Me.UseWaitCursor = True
        ' The stored icon index is read here but only applied to the spinner and preview after the
        ' images are loaded below.
        CurrLabelIndex = mComputer.Icon(ComputerName, m_CurrScanName)
        txtHostName.Text = ComputerName
        IP1.Value = mComputer.IPAddress(ComputerName, m_CurrScanName)
        txtMAC.Text = mComputer.Mac(ComputerName, m_CurrScanName)
        txtComment.Text = mComputer.Comments(ComputerName, m_CurrScanName)
        chkUseIP.Checked = mComputer.UseIP(ComputerName, m_CurrScanName)
        ' Size and depth are set before images are added, because changing an ImageList's
        ' ImageSize afterwards discards the images it holds.
        LargeImageList.ImageSize = New Size(48, 48)
        LargeImageList.ColorDepth = ColorDepth.Depth32Bit
        Dim i As Integer
        Dim DirInfo As System.IO.DirectoryInfo
        DirInfo = New DirectoryInfo(Application.StartupPath & "\icons")

        Dim FileArray() As System.IO.FileInfo
        FileArray = DirInfo.GetFiles("*.ico")
        For i = 0 To UBound(FileArray)
            Dim currIcon As Icon
            currIcon = New Drawing.Icon(FileArray(i).FullName)
            LargeImageList.Images.Add(currIcon)
        Next
        IconCount = UBound(FileArray)
        lblPreview.ImageList = LargeImageList
        txtIconNumber.Minimum = 0
        txtIconNumber.Maximum = IconCount
        txtIconNumber.Value = CurrLabelIndex
        lblPreview.ImageIndex = CurrLabelIndex
        StartIP = mComputer.IPAddress(ComputerName, m_CurrScanName)
        txtPortNumber.Text = mComputer.PortNum(ComputerName, m_CurrScanName)

        If mComputer.UseWindowsLogon(ComputerName, m_CurrScanName) Then
            chkuseWindowsLogin.Checked = True

        Else
            chkUseStandardLogin.Checked = True

        End If

        txtmsLoginName.Text = mComputer.msLoginName(ComputerName, m_CurrScanName)
        ' This password is decrypted with the login name as key, so txtmsLoginName must be filled
        ' first. btnOK_Click encrypts it the same way, so editing the login name re-keys the
        ' password on save.
        txtmsLoginPassword.Text = Decrypt(mComputer.msLoginPassword(ComputerName, m_CurrScanName), txtmsLoginName.Text)
        Dim EncPassword As String = mComputer.Password(ComputerName, m_CurrScanName)
        Dim Password As String
        ' The VNC password uses a fixed string key instead of a user name. It matches the Encrypt
        ' call in btnOK_Click.
        Password = Decrypt(EncPassword, "vncscan")
        txtPassword.Text = Password
        cmbencryption.SelectedIndex = 0
        ' UseDSM is stored as text. "True" selects item 1 and "False" selects item 2. Any other
        ' value, including empty, selects item 0 and is written back as "Default", which
        ' normalises the store even if the user later cancels.
        Select Case mComputer.UseDSM(ComputerName, m_CurrScanName)
            Case "True"
                cmbencryption.SelectedItem = cmbencryption.Items(1)
            Case "False"
                cmbencryption.SelectedItem = cmbencryption.Items(2)
            Case Else
                cmbencryption.SelectedItem = cmbencryption.Items(0)
                mComputer.UseDSM(ComputerName, m_CurrScanName) = "Default"
        End Select

        cmbDSM.Items.Add("SecureVNCPlugin")
        cmbDSM.Items.Add("msrc4plugin_noreg")
        cmbDSM.SelectedIndex = 0
        Dim _currDSM As String = mComputer.DSMPlugin(ComputerName, m_CurrScanName)
        ' FindString does a prefix match. It returns -1 when the stored plugin name matches
        ' neither entry, which leaves no plugin selected.
        cmbDSM.SelectedIndex = cmbDSM.FindString(_currDSM)
        txtCommandLine.Text = mComputer.CommandLine(ComputerName, m_CurrScanName)
        chkCacheBitmaps.Checked = mComputer.TS_CacheBitMaps(ComputerName, m_CurrScanName)
        chkCommandLine.Checked = mComputer.OverrideCommandLine(ComputerName, m_CurrScanName)
        chkCompression.Checked = mComputer.TS_Compression(ComputerName, m_CurrScanName)

        chkFullScreen.Checked = mComputer.TS_FullScreen(ComputerName, m_CurrScanName)
        txtRDPLogin.Text = mComputer.TS_UserName(ComputerName, m_CurrScanName)
        chkNLA.Checked = mComputer.RDP_NLA(ComputerName, m_CurrScanName)
        ' The RDP password is decrypted only when both a user name and a stored password exist,
        ' using the user name as key. On save it is written only when both boxes are non-empty, so
        ' clearing either one keeps the old stored password.
        If mComputer.TS_UserName(ComputerName, m_CurrScanName) <> "" And mComputer.TS_Password(ComputerName, m_CurrScanName) <> "" Then
            txtRDPPassword.Text = Decrypt(mComputer.TS_Password(ComputerName, m_CurrScanName), mComputer.TS_UserName(ComputerName, m_CurrScanName))
        End If

        ' A non-numeric stored port, for example an empty one, is replaced by 3389 both on screen
        ' and in the store.
        If IsNumeric(mComputer.RDPPort(ComputerName, m_CurrScanName)) Then
            txtRDPPort.Text = mComputer.RDPPort(ComputerName, m_CurrScanName)
        Else
            txtRDPPort.Text = "3389"
            mComputer.RDPPort(ComputerName, m_CurrScanName) = "3389"
        End If
        chkOverrideTS.Checked = mComputer.TS_Override(ComputerName, m_CurrScanName)
        ' The RDP group is enabled only when the per-host override is on.
        grpRDP.Enabled = chkOverrideTS.Checked
        TrackBar1.Value = mComputer.TS_Resolution(ComputerName, m_CurrScanName)
        chkOverrideAction.Checked = mComputer.OverrideAction(ComputerName, m_CurrScanName)

        AddLaunchActions()
        Dim MySettings As New clsXML.Settings("Commands", GetCommandsPath)
        Dim SectionArray As Array
        SectionArray = MySettings.GetSectionNames
        If SectionArray.Length > 0 Then
            For J = 0 To UBound(SectionArray)
                If MySettings.GetSettingStr(SectionArray(J), "Name", "") <> "" Then

                    cmbLaunchAction.Items.Add(MySettings.GetSettingStr(SectionArray(J), "Name", ""))
                End If
            Next
        End If

        ' The stored action is selected only on an exact text match. With no match the combo text
        ' stays empty, and the Load handler then selects index 0.
        Dim Launch_action As String = mComputer.ConnectAction(ComputerName, m_CurrScanName)

        For i = 0 To cmbLaunchAction.Items.Count - 1
            If cmbLaunchAction.Items(i) = Launch_action Then
                cmbLaunchAction.SelectedItem = cmbLaunchAction.Items(i)
                Exit For
            End If

        Next
        ' The Windows password is decrypted only when both user and password are stored, with the
        ' user name as key.
        Dim WinUser As String = mComputer.WindowsUserName(ComputerName, m_CurrScanName)
        Dim WinPW As String = mComputer.WindowsPassword(ComputerName, m_CurrScanName)
        Dim strusr As String = WinUser
        If WinUser <> "" Then
            txtWinUserName.Text = strusr
            If WinPW <> "" Then
                Dim strpw As String = Decrypt(WinPW, WinUser)
                txtWinPassword.Text = strpw

            End If
        End If
        ' A company stored on the host wins. Otherwise the scan group's company is used, and if
        ' that is empty too the first company in the list is taken. For example, an empty host
        ' value with a group value of "Acme" selects "Acme".
        FillCompanies()
        If mComputer.CompanyName(ComputerName, m_CurrScanName) <> "" Then
            MyCompany = mComputer.CompanyName(ComputerName, m_CurrScanName)
            SelectCompany(MyCompany)
        Else
            MyCompany = GroupSettings.CompanyName(m_CurrScanName)
            SelectCompany(MyCompany)
        End If

        If MyCompany = "" Then
            cmbCompany.SelectedIndex = 0
            MyCompany = cmbCompany.Items.Item(0)
        End If
        ' Users are loaded after the company is settled. If no stored user is found, cmbUserName's
        ' text stays empty and the first user is selected.
        fillusers()
        If mComputer.User(ComputerName, m_CurrScanName) <> "" Then
            SelectUser(mComputer.User(ComputerName, m_CurrScanName))
        End If
        If cmbUserName.Text = "" Then
            cmbUserName.SelectedIndex = 0


        End If

        ' The detected-RDP flag drives both the label and the caption of the toggle button.
        lblTSDetected.Text = mComputer.HasRDP(ComputerName, m_CurrScanName)
        If mComputer.HasRDP(ComputerName, m_CurrScanName) = True Then
            cmdEnableTS.Text = "Disable Terminal Services"
        Else
            cmdEnableTS.Text = "Enable Terminal Services"

        End If
        ' A stored viewer path is shown only if the file still exists, so a stale path appears as
        ' an empty box.
        If System.IO.File.Exists(mComputer.ViewerPath(ComputerName, m_CurrScanName)) Then
            txtViewerPath.Text = mComputer.ViewerPath(ComputerName, m_CurrScanName)

        End If

        txtEmail.Text = mComputer.EmailAddress(ComputerName, m_CurrScanName)
        txtLocation.Text = mComputer.Location(ComputerName, m_CurrScanName)
        txtPurchaseDate.Text = mComputer.PurchaseDate(ComputerName, m_CurrScanName)
        chkConsole.Checked = mComputer.RDP_Console(ComputerName, m_CurrScanName)

        ' An empty stored scale means the first entry. Save writes "" when "Default" is chosen, so
        ' the two round-trip.
        Dim zoomp As String = mComputer.Scale(ComputerName, m_CurrScanName)
        If zoomp <> "" Then
            cmbScale.SelectedIndex = cmbScale.FindString(zoomp)
        Else
            cmbScale.SelectedIndex = 0

        End If
        chkInheritbgScans.Checked = mComputer.InheritBackgroundScan(ComputerName, m_CurrScanName)
        chkNoBackgroundScans.Checked = mComputer.NoBackgroundScan(ComputerName, m_CurrScanName)
        chkVNC.Checked = mComputer.bgVNC(ComputerName, m_CurrScanName)
        chkRDP.Checked = mComputer.bgRDP(ComputerName, m_CurrScanName)
        chkPing.Checked = mComputer.bgPing(ComputerName, m_CurrScanName)
        chkOfflineEmail.Checked = mComputer.EmailOnDown(ComputerName, m_CurrScanName)
        chkOnlineEmail.Checked = mComputer.EmailOnUp(ComputerName, m_CurrScanName)
        chkConnectOnUp.Checked = mComputer.ConnectOnUp(ComputerName, m_CurrScanName)

        chkRunCommand.Checked = mComputer.RunCommandOnDown(ComputerName, m_CurrScanName)
        chkOnlineScript.Checked = mComputer.RunScriptOnUp(ComputerName, m_CurrScanName)
        cmbScripts.Text = mComputer.ScriptToRun(ComputerName, m_CurrScanName)

        cmbCommands.Text = mComputer.CommandToRun(ComputerName, m_CurrScanName)
        FillLog()
        FillMaintLogs()

        Me.UseWaitCursor = False
    End Sub
    ''' <summary>
    ''' The steps run in this order: require a host name, rename the stored entry if the name
    ''' changed, write every field under the new name, notify listeners, close. Writing before the
    ''' rename would store values under the old name.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        'first save the data back into the database.

        Dim key(24) As Byte
        If txtHostName.Text = "" Then
            MsgBox("You have to enter a host name!")
            Exit Sub

        End If
        ' A new host has nothing stored yet, so it just takes the typed name. An existing host is
        ' moved with RenameComputerTo (new name, old name, scan) before any field is written.
        ' After this block ComputerName equals txtHostName.Text, so the PortNum write that uses
        ' ComputerName targets the same entry.
        If ComputerName <> txtHostName.Text Then
            'rename it
            If NewComputer = True Then

                ComputerName = txtHostName.Text
            Else
                mComputer.RenameComputerTo(txtHostName.Text, ComputerName, m_CurrScanName)
                ComputerName = txtHostName.Text

                txtHostName.Text = ComputerName
            End If


        End If
        mComputer.UseWindowsLogon(txtHostName.Text, m_CurrScanName) = chkuseWindowsLogin.Checked
        Try


            mComputer.msLoginName(txtHostName.Text, m_CurrScanName) = txtmsLoginName.Text
            ' The MS login password is encrypted with the login name as key. A failure is
            ' swallowed and leaves the previously stored value.
            mComputer.msLoginPassword(txtHostName.Text, m_CurrScanName) = Encrypt(txtmsLoginPassword.Text, txtmsLoginName.Text)
        Catch ex As Exception

        End Try
        Dim Password As String = ""
        Dim EncPassword As String = ""

        Try
            Password = txtPassword.Text

            ' If encryption throws, EncPassword stays empty and the empty string is stored as the
            ' VNC password.
            EncPassword = Encrypt(Password, "vncscan")
        Catch

        End Try

        mComputer.Password(txtHostName.Text, m_CurrScanName) = EncPassword
        Dim strusr As String = txtWinUserName.Text


        Try
            ' An empty Windows user name clears both stored user and password. Otherwise the
            ' password is encrypted with the user name as key.
            If txtWinUserName.Text <> "" Then
                Dim str As String = strusr
                Dim EncPW As String
                If txtWinPassword.Text <> "" Then
                    Dim strpw As String = txtWinPassword.Text
                    Try
                        EncPW = Encrypt(strpw, str)
                    Catch ex As Exception

                    End Try

                End If
                mComputer.WindowsPassword(txtHostName.Text, m_CurrScanName) = EncPW
                mComputer.WindowsUserName(txtHostName.Text, m_CurrScanName) = str
            Else
                mComputer.WindowsUserName(txtHostName.Text, m_CurrScanName) = ""
                mComputer.WindowsPassword(txtHostName.Text, m_CurrScanName) = ""
            End If
        Catch ex As Exception

        End Try


        mComputer.Comments(txtHostName.Text, m_CurrScanName) = txtComment.Text
        mComputer.PortNum(ComputerName, m_CurrScanName) = txtPortNumber.Text
        mComputer.IPAddress(txtHostName.Text, m_CurrScanName) = IP1.Value
        mComputer.Mac(txtHostName.Text, m_CurrScanName) = txtMAC.Text
        mComputer.TS_CacheBitMaps(txtHostName.Text, m_CurrScanName) = chkCacheBitmaps.Checked
        mComputer.TS_Compression(txtHostName.Text, m_CurrScanName) = chkCompression.Checked

        mComputer.TS_FullScreen(txtHostName.Text, m_CurrScanName) = chkFullScreen.Checked
        mComputer.TS_Override(txtHostName.Text, m_CurrScanName) = chkOverrideTS.Checked
        ' SelectedItem is the shown text ("Default" or the items chosen in FillValues), which
        ' FillValues maps back when the host is reopened.
        mComputer.UseDSM(txtHostName.Text, m_CurrScanName) = cmbencryption.SelectedItem
        mComputer.DSMPlugin(txtHostName.Text, m_CurrScanName) = cmbDSM.SelectedItem
        mComputer.RDPPort(txtHostName.Text, m_CurrScanName) = txtRDPPort.Text
        mComputer.RDP_NLA(txtHostName.Text, m_CurrScanName) = chkNLA.Checked
        If txtRDPLogin.Text <> "" And txtRDPPassword.Text <> "" Then
            mComputer.TS_Password(txtHostName.Text, m_CurrScanName) = Encrypt(txtRDPPassword.Text, txtRDPLogin.Text)

        End If

        mComputer.TS_Resolution(txtHostName.Text, m_CurrScanName) = TrackBar1.Value
        mComputer.TS_UserName(txtHostName.Text, m_CurrScanName) = txtRDPLogin.Text
        mComputer.UseIP(txtHostName.Text, m_CurrScanName) = chkUseIP.Checked
        mComputer.CommandLine(txtHostName.Text, m_CurrScanName) = txtCommandLine.Text
        mComputer.OverrideCommandLine(txtHostName.Text, m_CurrScanName) = chkCommandLine.Checked
        mComputer.ConnectAction(txtHostName.Text, m_CurrScanName) = cmbLaunchAction.SelectedItem
        mComputer.CompanyName(txtHostName.Text, m_CurrScanName) = cmbCompany.Text
        mComputer.User(txtHostName.Text, m_CurrScanName) = cmbUserName.Text
        mComputer.Location(txtHostName.Text, m_CurrScanName) = txtLocation.Text
        mComputer.PurchaseDate(txtHostName.Text, m_CurrScanName) = txtPurchaseDate.Text
        mComputer.EmailAddress(txtHostName.Text, m_CurrScanName) = txtEmail.Text

        mComputer.RDP_Console(txtHostName.Text, m_CurrScanName) = chkConsole.Checked

        ' A typed path is saved only if the file exists, and an empty box clears the stored path.
        ' A non-existent non-empty path leaves the previous stored value untouched.
        If System.IO.File.Exists(txtViewerPath.Text) = True Then
            mComputer.ViewerPath(txtHostName.Text, m_CurrScanName) = txtViewerPath.Text

        End If
        If txtViewerPath.Text = "" Then
            mComputer.ViewerPath(txtHostName.Text, m_CurrScanName) = ""
        End If
        mComputer.OverrideAction(txtHostName.Text, m_CurrScanName) = chkOverrideAction.Checked
        Try
            ' The combo text is stored again as LaunchAction, next to ConnectAction above, which
            ' takes SelectedItem.
            mComputer.LaunchAction(txtHostName.Text, m_CurrScanName) = cmbLaunchAction.Text
        Catch ex As Exception

        End Try


        ' "Default" is stored as an empty string, which FillValues reads back as index 0.
        If cmbScale.Text <> "Default" Then
            mComputer.Scale(txtHostName.Text, m_CurrScanName) = cmbScale.Text
        Else
            mComputer.Scale(txtHostName.Text, m_CurrScanName) = ""
        End If
        mComputer.InheritBackgroundScan(txtHostName.Text, m_CurrScanName) = chkInheritbgScans.Checked
        ' Per-host background scan, alert and script settings are written only when the host does
        ' not inherit them. While inheriting, the previously stored per-host values are kept
        ' unchanged.
        If chkInheritbgScans.Checked = False Then
            mComputer.NoBackgroundScan(txtHostName.Text, m_CurrScanName) = chkNoBackgroundScans.Checked
            mComputer.bgPing(txtHostName.Text, m_CurrScanName) = chkPing.Checked
            mComputer.bgVNC(txtHostName.Text, m_CurrScanName) = chkVNC.Checked
            mComputer.bgRDP(txtHostName.Text, m_CurrScanName) = chkRDP.Checked
            mComputer.EmailOnUp(txtHostName.Text, m_CurrScanName) = chkOnlineEmail.Checked
            mComputer.EmailOnDown(txtHostName.Text, m_CurrScanName) = chkOfflineEmail.Checked
            mComputer.ConnectOnUp(txtHostName.Text, m_CurrScanName) = chkConnectOnUp.Checked


            mComputer.RunCommandOnDown(txtHostName.Text, m_CurrScanName) = chkRunCommand.Checked
            mComputer.RunScriptOnUp(txtHostName.Text, m_CurrScanName) = chkOnlineScript.Checked
            Try
                ' An unchecked option clears the stored script or command, so a stale name is not
                ' kept for a disabled action.
                If chkOnlineScript.Checked = True Then

                    mComputer.ScriptToRun(txtHostName.Text, m_CurrScanName) = cmbScripts.Text
                Else
                    mComputer.ScriptToRun(txtHostName.Text, m_CurrScanName) = ""
                End If

            Catch ex As Exception

            End Try
            Try

                If chkRunCommand.Checked = True Then
                    mComputer.CommandToRun(txtHostName.Text, m_CurrScanName) = cmbCommands.Text
                Else
                    mComputer.CommandToRun(txtHostName.Text, m_CurrScanName) = ""


                End If
            Catch ex As Exception

            End Try

        End If
        ' Subscribers are notified only after every write, so they see the saved values when they
        ' refresh.
        RaiseEvent RefreshLists(_Icons)
        Me.Close()

    End Sub


    ''' <summary>
    ''' Cancel writes nothing from the controls. Normalised values that FillValues already stored,
    ''' such as UseDSM "Default" and RDP port 3389, remain stored.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This runs during Show, after init filled the controls. It falls back to the first launch
    ''' action when no stored action matched. The host name text is selected so typing replaces it.
    ''' Command names are then loaded on a separate thread.
    ''' </summary>
    Private Sub frmComputerProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbNetwork.BringToFront()
        If cmbLaunchAction.Text = "" Then
            cmbLaunchAction.SelectedIndex = 0
        End If
        txtHostName.SelectAll()
        txtHostName.Select()
        Dim mythread As New Threading.Thread(AddressOf FillCommands)
        mythread.Start()
    End Sub
    ''' <summary>
    ''' The settings file is read on the worker thread. Only the control updates are handed to
    ''' OnWindowThread, so the combo is touched only from the window's own thread.
    ''' </summary>
    Private Sub FillCommands()
        Dim group As String = ""
        Dim MySettings As New clsXML.Settings("Commands", GetCommandsPath)
        Dim myArray As Array
        myArray = MySettings.GetSectionNames
        ' The list is filled on the window's thread, after the stored command was set there.
        OnWindowThread(Me, Sub()
        cmbCommands.Items.Clear()
        If myArray.Length > 0 Then

            For i = 0 To UBound(myArray)

                ' Each section with a non-empty Name adds one command entry. Sorted then orders
                ' them alphabetically, and any failure while sorting is swallowed.
                If MySettings.GetSettingStr(myArray(i), "Name", "") <> "" Then
                    group = MySettings.GetSettingStr(myArray(i), "Name", "")


                    cmbCommands.Items.Add(group)
                End If
            Next
            Try
                cmbCommands.Sorted = True

            Catch ex As Exception

            End Try

        End If
                       End Sub)
    End Sub


    Private Sub cmdResolve_Click(sender As System.Object, e As System.EventArgs)

    End Sub
End Class
