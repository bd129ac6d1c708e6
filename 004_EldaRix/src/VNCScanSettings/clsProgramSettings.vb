' Wraps one XML settings file in typed properties. Nearly every property reads or writes a key in
' a single options section through GetSetting and SetSetting, turning the stored text into a
' Boolean, an Integer or a default when the text is empty or unparsable. The constructor chooses
' the backing file. ChangeSettingsPath, Refresh and the SettingsPath and SettingsRoot setters can
' switch it, and each of them replaces the settings object so that later reads come from the new
' file; Flush writes the document out. DisableDNSCheck keeps its state in the current user's
' registry, and ShouldDebug keeps its state as a marker file beside the executable. The group
' helpers read groups either from an XML file or from the tblGroups table of a .mdb database,
' where the strFreeField1 column separates domains from plain groups, and they add a default group
' when none exist.
Namespace VNCScanSettings
''' <summary>
''' Apart from MinimizeToTray, getters cache nothing. Each read goes to the current settings object,
''' so once the backing file is switched the next read already sees the new file.
''' </summary>
Public Class clsProgramSettings
    ''' <summary>
    ''' Full path of the settings XML file. The constructor, Refresh, ChangeSettingsPath and the
    ''' SettingsPath setter turn it into a new _settings object, and DataPath returns its directory.
    ''' </summary>
    Dim MyPath As String
    ''' <summary>
    ''' The loaded settings document. GetSetting, SetSetting and the GroupPaths lookups all use
    ''' whichever instance is current, so replacing it moves every property to the new file at once.
    ''' </summary>
    Private _settings As clsXML.Settings

    ''' <summary>
    ''' Cache for MinimizeToTray, filled only by its setter. Once set, the getter returns this value
    ''' and stops reading the file. Refresh and ChangeSettingsPath clear it, so a newly loaded
    ''' file is read again.
    ''' </summary>
    Dim _minimizetotray As String = ""

    Dim _ProfilePath As String
    Dim _GroupsPath As String

    Dim _ScriptEngine As String
    Dim _PushPath As String
    Dim _VNCPath As String
    Dim _LastGroup As String
    Dim _CheckForUpdates As String
    Dim _ShowUpdateNotice As String
    Dim _LastRun As String
    Dim _RDP_Resolution As String
    Dim _ShowDefaultHomePageOnStart As String
    Dim _BackgroundInterval As String
    Dim _NextUpdate As String
    Dim _DatabasePath As String
    Dim _WindowState As String
    Dim _Window_Height As String
    Dim _Window_Width As String

    Dim _MFState As String ' My Form State
    Dim _SettingsPath As String
    Dim _SettingsRoot As String
    Dim _ScriptsRoot As String

    Dim _LastProfle As String
    Dim _NoDeplyicons As String
    Dim _PingFirst As String
    Dim _DefaultHomepage As String
    Dim _DomtResolveDNS As String
    Dim _UseIP As String
    Dim _Password As String

    Dim _UseWindowsLogon As String
    Dim _msLoginName As String
    Dim _msLoginPassword As String
    Dim _ThreadedBackgroundScan As String

    Dim _SMTPSSL As String
    Dim _SMTPPort As String
    Dim _RDP_FullScreen As String
    Dim _RDP_CompressData As String
    Dim _RDP_CacheBitmaps As String
    Dim _STMPServer As String
    Dim _FromAddress As String
    Dim _RDP_NLA As String
    Dim _RDP_Login As String
    Dim _RDP_Password As String

    Dim _RDP_RedirectPorts As String
    Dim _RDP_RedirectPrinters As String
    Dim _RDP_RedirectDrives As String
    Dim _RDP_SmootheScroll As String
    Dim _RDP_Reconnect As String
    Dim _RDP_MaxAttempts As String


    Dim _BackgroundScan As String
    Dim _BackupCount As String
    Dim _Switches As String
    Dim _ShowStatus As String

    Dim _WindowsUserName As String
    Dim _WindowsPassword As String
    Dim _RDPPort As String
    Dim _LastFlavor As String
    Dim _VisibleButtons As String
    Dim _DeployDriver As String
    Dim _iPassword As String

    Dim _SMTP_User As String
    Dim _SMTP_Password As String
    Dim _TabbedRDP As String
    Dim _dontResolveDNS As String
    Dim _UseCustomIcons As String
    Dim _KGFound As String
    Dim _PassbookInit As String
    ''' <summary>
    ''' Rebuilds the settings object from MyPath and clears the MinimizeToTray cache, so a value
    ''' already cached cannot hide the one in the reloaded file. XMLFileName is set to MyPath as
    ''' well as being passed to the constructor, the same two steps used by the constructor and
    ''' ChangeSettingsPath.
    ''' </summary>
    Public Sub Refresh()
        _settings = New clsXML.Settings("Settings", MyPath)
        _minimizetotray = ""
        _settings.XMLFileName = MyPath
    End Sub

    ''' <summary>
    ''' Binds the instance to settingsPath. Refresh and ChangeSettingsPath repeat the same
    ''' construction steps, so a change to how the file is opened belongs in all three.
    ''' </summary>
    Public Sub New(ByVal settingsPath As String)
        MyPath = settingsPath
        _settings = New clsXML.Settings("Settings", MyPath)
        _settings.XMLFileName = MyPath


    End Sub
    ''' <summary>
    ''' Same steps as Refresh but takes the new path. MinimizeToTray's cached value is cleared.
    ''' </summary>
    Public Sub ChangeSettingsPath(ByVal NewPath As String)
        ' MyPath has to change first because the new settings object below and DataPath are both
        ' derived from it.
        MyPath = NewPath
        _minimizetotray = ""
        _settings = New clsXML.Settings("Settings", MyPath)
        _settings.XMLFileName = MyPath
    End Sub
    ''' <summary>
    ''' Scans every row of the GroupPaths section, where column 0 holds a name and column 1 a file
    ''' path. It returns True when a row with a name has its file directly inside iPath. The match
    ''' is a plain string comparison of directory names: "C:\Groups\g1.xml" matches iPath
    ''' "C:\Groups" but not "C:\Groups\". The loop runs to the end even after a match.
    ''' </summary>
    Public Function GroupsPathExists(ByVal iPath As String) As Boolean
        Dim SP(,) As String = _settings.GetSettingAll("GroupPaths")
        Dim i As Integer
        GroupsPathExists = False
        For i = 0 To UBound(SP)
            ' A path that GetDirectoryName rejects throws here, and the empty Catch skips only
            ' that row. Because And does not short-circuit, the path is examined even when the
            ' name in column 0 is empty.
            Try
                If SP(i, 0) <> "" And System.IO.Path.GetDirectoryName(SP(i, 1)) = iPath Then
                    GroupsPathExists = True
                End If
            Catch ex As Exception

            End Try

        Next


    End Function

    ''' <summary>
    ''' Lists company names kept as files named Company_&lt;name&gt;.xml in the data folder under
    ''' SettingsRoot, which is read through PS rather than Me. For "Company_North.xml" the entry is
    ''' "North". A file that the wildcard picks up but that fails the check below is not converted,
    ''' and its slot stays Nothing.
    ''' </summary>
    Public Function EnumerateCompanyNames() As String()
        Dim dirInfo As New System.IO.DirectoryInfo(PS.SettingsRoot & "\data")
        Dim Company() As String
        Dim diArr As System.IO.FileInfo() = dirInfo.GetFiles("Company_*.*")
        ReDim Company(UBound(diArr) + 1)
        Dim i As Integer
        For i = 0 To UBound(diArr)
            ' The extension test narrows the wildcard, which also matches files such as
            ' Company_x.bak. Left confirms that the name really starts with the prefix.
            If diArr(i).Extension = ".xml" And Left(diArr(i).Name, 8) = "Company_" Then
                Company(i) = Replace(diArr(i).Name, "Company_", "")
                Company(i) = Replace(Company(i), ".xml", "")
            End If
        Next
        EnumerateCompanyNames = Company


    End Function
    ''' <summary>
    ''' Looks up Name in the GroupPaths section. It returns an empty string when the key is absent
    ''' or the lookup throws, so callers test for "" instead of catching.
    ''' </summary>
    Public Function GroupsFilePath(ByVal Name As String) As String
        GroupsFilePath = ""
        Try

            GroupsFilePath = _settings.GetSettingStr("GroupPaths", Name, "")

        Catch ex As Exception

        End Try


    End Function
    ''' <summary>
    ''' Prefers a vncviewer.exe found beside the running executable and stores that path in VNCPath.
    ''' When the file is not there, VNCPath keeps whatever was stored before.
    ''' </summary>
    Public Sub FindVNCPath()

        ' Application.StartupPath is the executable's folder, so a viewer shipped alongside the
        ' program wins over any stored path.
        Dim viewerPath As String = Application.StartupPath & "\vncviewer.exe"
        If System.IO.File.Exists(viewerPath) Then
            Me.VNCPath = viewerPath
        Else
            DW("Need to locate vncviewer.exe")

            ' Requires a form named PleaseWait to be open. If it is absent, the OpenForms indexer
            ' yields Nothing and reading Visible throws. Its visibility is saved, set to False and
            ' then put back.
            Dim ssp As Boolean = System.Windows.Forms.Application.OpenForms("PleaseWait").Visible
            System.Windows.Forms.Application.OpenForms("PleaseWait").Visible() = False
            System.Windows.Forms.Application.OpenForms("PleaseWait").Visible() = ssp


        End If

        ' Reads VNCPath back through the getter, so the message shows the stored value, whether it
        ' was just set or left from before.
        DW("VNCViewer is at " & VNCPath)
    End Sub
    ''' <summary>
    ''' Asks whether the domain's computers should be deleted too and passes the answer to
    ''' DeleteGroup as its second argument: True for Yes, False for No. DeleteGroup is called in
    ''' both cases; only the flag differs.
    ''' </summary>
    Public Sub DeleteDomain(ByVal Name As String)


        If MsgBox("Would you also like to delete all computers in this domain?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            GroupSettings.DeleteGroup(Name, True)
        Else
            GroupSettings.DeleteGroup(Name, False)
        End If

    End Sub

    ''' <summary>
    ''' Property setters only call SaveSettingStr; this is the one member here that calls
    ''' SaveDocument on the settings object.
    ''' </summary>
    Public Sub Flush()

        _settings.SaveDocument()

    End Sub
    ''' <summary>
    ''' Single read path for the options section. An absent key comes back as "", which every getter
    ''' either tests for or feeds into a conversion.
    ''' </summary>
    Public Function GetSetting(ByVal Setting As String) As String
        Return _settings.GetSettingStr("VNCScan_Options", Setting, "")
    End Function
    ''' <summary>
    ''' Single write path. Every setter stores text, and Booleans are written as "True" or "False"
    ''' whether they pass through ToString or CStr.
    ''' </summary>
    Public Sub SetSetting(ByVal Setting As String, ByVal value As String)
        _settings.SaveSettingStr("VNCScan_Options", Setting, value)
    End Sub
    Property DeployViewer() As Boolean
        Get
            ' Only "true" and "false", in any case, are recognised. Any other text, including "",
            ' leaves the Select without a Return, so the getter yields the Boolean default False.
            Dim z As String = LCase(GetSetting("DeployViewer"))
            Select Case z
                Case "true"
                    Return True

                Case "false"
                    Return False

            End Select
        End Get
        Set(ByVal value As Boolean)
            SetSetting("DeployViewer", value.ToString)
        End Set
    End Property

    Property NextUpdate() As String
        Get
            Return GetSetting("NextUpdate")
        End Get
        Set(ByVal value As String)
            SetSetting("NextUpdate", value)
        End Set
    End Property
    Property CloseRDPWhenLoggedOff() As Boolean
        Get
            Dim s As Boolean = False

            Try
                ' CBool accepts "True" or "False" and numeric text, where nonzero means True. ""
                ' or other words throw InvalidCastException; the exception is swallowed and the
                ' preset False is returned. Example: "1" gives True, "" gives False. The Boolean
                ' getters below that use a Try follow this same pattern.
                s = CBool(GetSetting("CloseRDPWhenLoggedOff"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)
            SetSetting("CloseRDPWhenLoggedOff", value.ToString)
        End Set
    End Property
    Property LogVisible() As Boolean
        Get
            ' Starts at True, so an unset or unparsable value keeps the log visible, while most
            ' flags here default to False.
            Dim s As Boolean = True

            Try
                s = CBool(GetSetting("LogVisible"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)
            SetSetting("LogVisible", value.ToString)
        End Set
    End Property

    Property PassBookDone() As Boolean
        Get
            Dim s As Boolean = False

            Try
                s = CBool(GetSetting("PassBookDone"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)
            SetSetting("PassBookDone", value.ToString)
        End Set
    End Property
    Property RDPPort() As String
        Get
            Return GetSetting("RDPPort")
        End Get
        Set(ByVal value As String)
            SetSetting("RDPPort", value)
        End Set
    End Property
    Property RememberRDP() As Boolean
        Get
            ' Like LogVisible, starts at True, so an unset key means the RDP settings are
            ' remembered.
            Dim s As Boolean = True

            Try
                s = CBool(GetSetting("RememberRDP"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)
            SetSetting("RememberRDP", value.ToString)
        End Set
    End Property
    Property MainForm_Height() As String
        Get
            Return GetSetting("MFHeight")
        End Get
        Set(ByVal value As String)
            SetSetting("MFHeight", value)
        End Set
    End Property
    Property MainForm_Width() As String
        Get
            Return GetSetting("MFWidth")
        End Get
        Set(ByVal value As String)
            SetSetting("MFWidth", value)
        End Set
    End Property
    Property MainForm_WindowState() As String
        Get
            Return GetSetting("MFState")
        End Get
        Set(ByVal value As String)
            SetSetting("MFState", value)
        End Set
    End Property


    Property NavigatorWidth() As String
        Get
            Return GetSetting("NavigatorWidth")
        End Get
        Set(ByVal value As String)
            SetSetting("NavigatorWidth", value)
        End Set
    End Property

    Property VisibleButtons() As String
        Get
            Dim s As String = GetSetting("VisibleButtons")
            ' An unset key reads as "3". The default is only returned, not written to the file.
            If s = "" Then
                s = "3"
            End If
            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("VisibleButtons", value)
        End Set
    End Property
    Property LastProfile() As String
        Get
            Return GetSetting("LastProfile")
        End Get
        Set(ByVal value As String)
            SetSetting("LastProfile", value)
        End Set
    End Property

    Property NoDeployIcons() As Boolean
        Get
            Dim s As Boolean = False

            Try
                s = CBool(GetSetting("NoDeployIcons"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)
            ' CStr of a Boolean yields the same "True" or "False" text as ToString, so values
            ' written either way read back identically.
            SetSetting("NoDeployIcons", CStr(value))
        End Set
    End Property
    Property DeployDriver() As Boolean
        Get
            Dim s As Boolean = False

            Try
                s = CBool(GetSetting("DeployDriver"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)
            SetSetting("DeployDriver", CStr(value))
        End Set
    End Property
    Property iPassword() As String
        Get
            Return GetSetting("iPassword")
        End Get
        Set(ByVal value As String)
            SetSetting("iPassword", value)
        End Set
    End Property


    Property SMTPUser() As String
        Get
            Return GetSetting("SMTPUser")
        End Get
        Set(ByVal value As String)
            SetSetting("SMTPUser", value)
        End Set
    End Property
    Property SMTPPassword() As String
        Get
            Return GetSetting("SMTPPassword")
        End Get
        Set(ByVal value As String)
            SetSetting("SMTPPassword", value)
        End Set
    End Property
    Property SMTPSSL() As Boolean
        Get
            Dim s As Boolean = False

            Try
                s = CBool(GetSetting("SMTPSSL"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)
            SetSetting("SMTPSSL", CStr(value))
        End Set
    End Property

    Property SMTPPort() As String
        Get
            Dim s As String = GetSetting("SMTPPort")
            ' An unset port reads as "25" without being stored.
            If s = "" Then
                s = "25"
            End If
            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("SMTPPort", value)
        End Set
    End Property
    Property MinimizeToTray() As Boolean
        Get
            Dim s As Boolean = False

            Try
                ' Only the setter fills the cache, and always with CStr text, so CBool here gets
                ' "True" or "False". An empty cache falls through to the file.
                If _minimizetotray <> "" Then
                    Return CBool(_minimizetotray)
                End If
                s = CBool(GetSetting("MinimizeToTray"))
            Catch ex As Exception

            End Try
            Return s
        End Get
        Set(ByVal value As Boolean)
            ' The file is written before the cache, so both hold the same text. Later reads skip
            ' the file until Refresh or ChangeSettingsPath empties the cache.
            SetSetting("MinimizeToTray", CStr(value))
            _minimizetotray = CStr(value)
        End Set
    End Property
    Property TabbedRDP() As Boolean
        Get
            Dim s As Boolean = False

            Try
                s = CBool(GetSetting("TabbedRDP"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)
            SetSetting("TabbedRDP", CStr(value))
        End Set
    End Property

    Property WindowsUserName() As String
        Get
            Dim s As String
            s = GetSetting("WindowsUserName")


            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("WindowsUserName", value)
        End Set
    End Property
    Property WindowsPassword() As String
        Get
            Dim s As String
            s = GetSetting("WindowsPassword")

            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("WindowsPassword", value)
        End Set
    End Property
    Property UseWindowsLogon() As Boolean
        Get
            ' s has no initialiser, but a Boolean local starts as False, so an unset or unparsable
            ' key reads False.
            Dim s As Boolean
            Try
                s = CBool(GetSetting("UseWindowsLogon"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)
            SetSetting("UseWindowsLogon", CStr(value))
        End Set
    End Property
    Property msLoginName() As String
        Get
            Dim s As String
            s = GetSetting("msLoginName")


            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("msLoginName", value)
        End Set
    End Property

    Property msLoginPassword() As String
        Get
            Dim s As String
            s = GetSetting("msLoginPassword")

            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("msLoginPassword", value)

        End Set
    End Property

    Property ScriptEngine() As String
        Get
            Dim s As String
            s = GetSetting("ScriptEngine")


            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("ScriptEngine", value)
        End Set
    End Property
    Property ScriptsRoot() As String
        Get
            Return GetSetting("ScriptsRoot")
        End Get
        Set(ByVal value As String)
            SetSetting("ScriptsRoot", value)
        End Set
    End Property
    Property DisableServiceAccountPrompt() As Boolean
        Get
            Dim s As Boolean = False

            Try
                s = CBool(GetSetting("DisableServiceAccountPrompt"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)
            SetSetting("DisableServiceAccountPrompt", value.ToString)
        End Set
    End Property
    Property DontResolveDNS() As String
        Get
            ' Kept as text rather than Boolean. It returns "False" when unset and otherwise
            ' whatever was stored, so callers compare strings or convert the value themselves. The
            ' RDP_, BackgroundScan, ShowStatus and CheckForUpdates string flags below work the
            ' same way.
            Dim s As String = GetSetting("DontResolveDNS")
            If s = "" Then
                s = "False"
            End If
            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("DontResolveDNS", value)
        End Set
    End Property
    Property UseCustomIcons() As String
        Get
            Dim s As String = GetSetting("UseCustomIcons")
            If s = "" Then
                s = "False"
            End If
            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("UseCustomIcons", value)
        End Set
    End Property
    Property UseIP() As Boolean
        Get
            Dim s As Boolean

            Try
                s = CBool(GetSetting("UseIP"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)
            SetSetting("UseIP", CStr(value))
        End Set
    End Property
    Property IgnoreNoServiceAccount() As Boolean
        Get
            Dim s As Boolean = False
            Try
                ' Boolean.Parse accepts only "True" or "False", ignoring case and surrounding
                ' whitespace. Numeric text such as "1", which CBool would take, throws here and
                ' leaves False.
                s = Boolean.Parse(GetSetting("IgnoreNoServiceAccount"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)
            SetSetting("IgnoreNoServiceAccount", value.ToString)
        End Set
    End Property
    Property KGFound() As Boolean
        Get
            Try
                ' Only text equal to "true", ignoring case, counts as True; "1" or "yes" return
                ' False, the same as an unset key.
                Select Case LCase(GetSetting("KGFound"))
                    Case "true"
                        Return True
                    Case Else
                        Return False
                End Select
            Catch ex As Exception
                Return False
            End Try


        End Get
        Set(ByVal value As Boolean)
            SetSetting("KGFound", CStr(value))
        End Set
    End Property

    Property DefaultDomainName() As String
        Get
            Return GetSetting("DefaultDomainName")
        End Get
        Set(ByVal value As String)
            SetSetting("DefaultDomainName", value)
        End Set
    End Property
    Property DomainAdminName() As String
        Get
            Return GetSetting("DomainAdminName")
        End Get
        Set(ByVal value As String)
            SetSetting("DomainAdminName", value)
        End Set
    End Property
    Property DomainAdminPassword() As String
        Get
            Return GetSetting("DomainAdminPassword")
        End Get
        Set(ByVal value As String)
            SetSetting("DomainAdminPassword", value)
        End Set
    End Property
    Property DefaultDomainController() As String
        Get
            Return GetSetting("DefaultDomainController")
        End Get
        Set(ByVal value As String)
            SetSetting("DefaultDomainController", value)
        End Set
    End Property
    Property ServicePassword() As String
        Get
            Dim s As String

            s = GetSetting("ServicePassword")


            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("ServicePassword", value)
        End Set
    End Property


    Property RDP_Resolution() As String
        Get
            ' The initial "4" is overwritten by the read; the check below is what supplies "4"
            ' when the key is unset.
            Dim s As String = "4"
            s = GetSetting("RDP_Resolution")
            If s = "" Then
                s = "4"
            End If

            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("RDP_Resolution", value)
        End Set
    End Property
    Property RDP_FullScreen() As String
        Get
            Dim s As String = GetSetting("RDP_FullScreen")
            If s = "" Then
                s = "False"
            End If
            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("RDP_FullScreen", value)
        End Set
    End Property
    Property RDP_CompressData() As String
        Get
            Dim s As String = GetSetting("RDP_CompressData")
            If s = "" Then
                s = "False"
            End If
            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("RDP_CompressData", value)
        End Set
    End Property
    Property RDP_Console() As String
        Get
            Dim s As String = GetSetting("RDP_Console")
            If s = "" Then
                s = "False"
            End If
            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("RDP_Console", value)
        End Set
    End Property

    Property RDP_CacheBitmaps() As String
        Get
            Dim s As String = GetSetting("RDP_CacheBitmaps")
            If s = "" Then
                s = "False"
            End If
            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("RDP_CacheBitmaps", value)
        End Set
    End Property

    Property RDP_Colors() As String
        Get
            ' Val reads the leading number, so "24bit" gives 24 and "" or non-numeric text gives
            ' 0. Any result under 16 is raised to 16: "8" returns "16" and "32" returns "32". The
            ' Integer is turned back into text on return, and a raised value is not saved.
            Dim s As Integer = CInt(Val(GetSetting("RDP_Colors")))
            If Val(s) < 16 Then
                s = "16"
            End If

            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("RDP_Colors", value)
        End Set
    End Property
    Property RDP_Login() As String
        Get
            Dim s As String
            s = GetSetting("RDP_Login")
            Return s
        End Get

        Set(ByVal value As String)
            SetSetting("RDP_Login", value)
        End Set
    End Property
    Property RDP_Password() As String
        Get
            Dim s As String

            s = GetSetting("RDP_Password")


            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("RDP_Password", value)
        End Set
    End Property
    Property RDP_RedirectPorts() As String
        Get
            Dim s As String = GetSetting("RDP_RedirectPorts")
            If s = "" Then
                s = "False"
            End If
            Return s
        End Get

        Set(ByVal value As String)
            SetSetting("RDP_RedirectPorts", value)
        End Set
    End Property
    Property RDP_RedirectPrinters() As String
        Get
            Dim s As String = GetSetting("RDP_RedirectPrinters")
            If s = "" Then
                s = "False"
            End If
            Return s
        End Get

        Set(ByVal value As String)
            SetSetting("RDP_RedirectPrinters", value)
        End Set
    End Property
    Property RDP_RedirectDrives() As String
        Get
            Dim s As String = GetSetting("RDP_RedirectDrives")
            If s = "" Then
                s = "False"
            End If
            Return s
        End Get

        Set(ByVal value As String)
            SetSetting("RDP_RedirectDrives", value)
        End Set
    End Property
    Property RDP_SmootheScroll() As String
        Get
            Dim s As String = GetSetting("RDP_SmootheScroll")
            If s = "" Then
                s = "False"
            End If
            Return s
        End Get

        Set(ByVal value As String)
            SetSetting("RDP_SmootheScroll", value)
        End Set
    End Property
    Property RDP_NLA() As Boolean
        Get
            ' There is no Try here. An unset key becomes "False", but stored text that CBool
            ' cannot convert, such as "yes", raises an exception to the caller.
            Dim s As String = GetSetting("RDP_NLA")
            If s = "" Then
                s = "False"
            End If
            Return CBool(s)
        End Get

        Set(ByVal value As Boolean)
            SetSetting("RDP_NLA", CStr(value))
        End Set
    End Property
    Property CaptureWindowsKey() As Boolean
        Get

            ' Stored under the key RDP_WindowsKey rather than under the property name. An unset
            ' key reads as True; other text goes through CBool without a Try, so text that cannot
            ' be converted throws.
            Dim s As String = GetSetting("RDP_WindowsKey")
            If s = "" Then
                s = CStr(True)
                Return CBool(s)
            Else
                Return CBool(s)
            End If


        End Get
        Set(ByVal value As Boolean)
            SetSetting("RDP_WindowsKey", value.ToString)
        End Set
    End Property
    Property RDP_Reconnect() As String
        Get
            Dim s As String = GetSetting("RDP_Reconnect")
            If s = "" Then
                s = "False"
            End If
            Return s
        End Get

        Set(ByVal value As String)
            SetSetting("RDP_Reconnect", value)
        End Set
    End Property
    Property RDP_MaxAttempts() As String
        Get
            ' No default is applied, so an unset key returns "".
            Dim s As String = GetSetting("RDP_MaxAttempts")

            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("RDP_MaxAttempts", value)
        End Set
    End Property

    Property BackupCount() As String
        Get
            Return GetSetting("BackupCount")
        End Get
        Set(ByVal value As String)
            SetSetting("BackupCount", value)
        End Set
    End Property


    Property BackgroundScan() As String
        Get
            Dim s As String = GetSetting("BackgroundScan")
            If s = "" Then
                s = "False"
            End If
            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("BackgroundScan", value)
        End Set
    End Property
    Property ThreadedBackgroundScan() As Boolean
        Get
            Dim s As Boolean = False

            Try
                s = CBool(GetSetting("ThreadedBackgroundScan"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)
            SetSetting("ThreadedBackgroundScan", CStr(value))
        End Set
    End Property
    Property ShowStatus() As String
        Get
            Dim s As String = GetSetting("ShowStatus")
            If s = "" Then
                s = "False"
            End If
            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("ShowStatus", value)
        End Set
    End Property


    Property BackgroundInterval() As String
        Get
            ' Val yields 0 for "" or non-numeric text, and any interval under 60000 is replaced by
            ' 90000. An unset key gives "90000", "30000" gives "90000" and "120000" gives
            ' "120000". The result is returned as text, and the replacement is not saved.
            Dim v As Integer = Val(GetSetting("BackgroundInterval"))
            If v < 60000 Then
                v = 90000
            End If

            Return v


        End Get
        Set(ByVal value As String)
            SetSetting("BackgroundInterval", value)

        End Set
    End Property

    Property Switches() As String
        Get
            Dim s As String

            s = GetSetting("Switches")
            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("Switches", value)

        End Set
    End Property
    Property SMTPServer() As String
        Get
            Return GetSetting("SMTPServer")
        End Get
        Set(ByVal value As String)
            SetSetting("SMTPServer", value)
        End Set
    End Property
    Property FromAddress() As String
        Get
            Return GetSetting("FromAddress")
        End Get
        Set(ByVal value As String)
            SetSetting("FromAddress", value)
        End Set
    End Property

    Property CheckForUpdates() As String
        Get
            Dim s As String = GetSetting("CheckForUpdates")
            If s = "" Then
                s = "False"
            End If
            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("CheckForUpdates", value)
        End Set
    End Property
    Property CacheLocalNetwork() As Boolean
        Get
            ' Empty text means False. Non-empty text goes to CBool with no Try, so text it cannot
            ' convert throws to the caller. UseDSMQuick below behaves the same way.
            Dim s As String = GetSetting("CacheLocalNetwork")
            If s = "" Then
                Return False 'ok so no value in config file, too bad, use the default - False
            Else
                Return CBool(s)
            End If

        End Get
        Set(ByVal value As Boolean)
            SetSetting("CacheLocalNetwork", CStr(value))
        End Set
    End Property
    Property UseDSMQuick() As Boolean
        Get
            Dim s As String = GetSetting("UseDSMQuick")
            If s = "" Then
                Return False 'ok so no value in config file, too bad, use the default - False
            Else
                Return CBool(s)
            End If

        End Get
        Set(ByVal value As Boolean)
            SetSetting("UseDSMQuick", CStr(value))
        End Set
    End Property
    Property ThumbViewOnly() As Boolean
        Get
            ' Unlike CacheLocalNetwork, an unset key means True here. Other text goes through
            ' CBool without a Try.
            Dim s As String = GetSetting("ThumbViewOnly")
            If s = "" Then
                Return True
            Else
                Return CBool(s)
            End If

        End Get
        Set(ByVal value As Boolean)
            SetSetting("ThumbViewOnly", CStr(value))
        End Set
    End Property

    Property PushPath() As String
        Get
            Dim s As String
            s = GetSetting("PushPath")

            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("PushPath", value)

        End Set
    End Property
    Property ProfilePath() As String
        Get
            Return GetSetting("ProfilePath")

        End Get
        Set(ByVal value As String)
            SetSetting("ProfilePath", value)

        End Set
    End Property
    ''' <summary>
    ''' Returns DirectoryInfo objects, not strings, one for each subfolder of the profile folder
    ''' read through PS.ProfilePath. A missing or unreadable folder yields an empty list because the
    ''' exception is swallowed.
    ''' </summary>
    Function GetProfileNames() As ArrayList
        GetProfileNames = New ArrayList
        Try
            Dim P As New System.IO.DirectoryInfo(PS.ProfilePath)
            Dim D() As System.IO.DirectoryInfo = P.GetDirectories
            Dim i As Integer
            For i = 0 To UBound(D)
                GetProfileNames.Add(D(i))
            Next

        Catch ex As Exception

        End Try
    End Function

    Property ThumbnailSize() As String
        Get
            Dim s As String = GetSetting("ThumbnailSize")
            ' The default is the text "1/4"; callers receive the text, not a number.
            If s = "" Then
                s = "1/4"
            End If
            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("ThumbnailSize", value)
        End Set
    End Property

    Property LastGroup() As String
        Get
            Dim s As String = GetSetting("LastGroup")
            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("LastGroup", value)
        End Set
    End Property
    Property LastRun() As String

        Get
            Dim s As String
            s = GetSetting("LastRun")
            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("LastRun", value)
        End Set
    End Property
    Property LastView() As String
        Get

            Return GetSetting("LastView")

        End Get
        Set(ByVal value As String)
            SetSetting("LastView", value)
        End Set
    End Property

    Property ShowUpdateNotice() As Boolean
        Get
            Dim s As Boolean = False

            Try
                s = CBool(GetSetting("ShowUpdateNotice"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)
            SetSetting("ShowUpdateNotice", CStr(value))
        End Set
    End Property
    Property Password() As String

        Get
            Dim s As String
            s = GetSetting("Password")

            Return s
        End Get
        Set(ByVal value As String)
            SetSetting("Password", value)

        End Set
    End Property
    Property PasswordEnc() As String

        Get
            PasswordEnc = GetSetting("PasswordEnc")
        End Get
        Set(ByVal value As String)
            SetSetting("PasswordEnc", value)

        End Set
    End Property

    Property SettingsPath() As String
        Get
            Dim s As String = GetSetting("SettingsPath")

            Return s
        End Get
        Set(ByVal value As String)
            ' The order matters: MyPath changes and Refresh loads the new file before SetSetting
            ' runs, so the path is recorded inside the new file and not the old one. Refresh also
            ' empties the MinimizeToTray cache.
            MyPath = value
            Refresh()
            SetSetting("SettingsPath", value)
        End Set
    End Property
    Property SettingsRoot() As String
        Get
            Return GetSetting("SettingsRoot")

        End Get
        Set(ByVal value As String)

            ' Assigning SettingsPath first switches the backing file, so the SetSetting calls
            ' below land in the new file, which is named per machine and per user. Example: root
            ' "D:\Data" on machine "PC1" for user "user1" gives
            ' "D:\Data\data\PC1-user1-settings.xml" and ProfilePath "D:\Data\Profiles".
            SettingsPath = value & "\data\" & System.Environment.MachineName.ToString & "-" & System.Environment.UserName.ToString & "-settings.xml"
            Module1.SetDefaultDataPath_settings(value)
            SetSetting("SettingsRoot", value)
            ' Reads SettingsPath back from the new file, where the setter above has just written
            ' it, so the stored value is the same computed path.
            SetSetting("SettingsPath", SettingsPath)
            SetSetting("ProfilePath", value & "\Profiles")

        End Set
    End Property
    Property GroupsFolder() As String
        Get
            ' Derived from SettingsRoot on every read, and the setter ignores its value, so this
            ' folder moves only when SettingsRoot changes.
            Return SettingsRoot & "\VNCScan\data"


        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Property ShowDefaultHomepageOnStart() As Boolean
        Get
            Dim s As Boolean
            Try
                s = CBool(GetSetting("ShowDefaultHomepageOnStart"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)
            SetSetting("ShowDefaultHomepageOnStart", CStr(value))
        End Set
    End Property

    Property DefaultHomepage() As String
        Get
            Dim s As String = GetSetting("DefaultHomepage")
            Dim VersionBy As String = Application.ProductVersion
            If Not Registered Then
                VersionBy &= "." & DaysLeft.ToString
            Else
                VersionBy &= ".0." & UpgDate.ToString
            End If

            ' An unset value and each of the three fixed older addresses below are all replaced by
            ' the blog address carrying the current tag.
            If s = "" Then
                s = "http://www.vendor.example/blog/?ver=" & VersionBy
            End If

            If s = "http://blog.product.example?bc_ignore_vm=true" Then
                s = "http://www.vendor.example/blog/?ver=" & VersionBy
            End If
            If s = "http://blog.product.example" Then
                s = "http://www.vendor.example/blog/?ver=" & VersionBy
            End If
            If s = "http://www.product.example/vs/support.htm?bc_ignore_vm=true" Then
                s = "http://www.vendor.example/blog/?ver=" & VersionBy
            End If
            ' InStr returns the match position, and any nonzero position counts as True. So every
            ' stored address containing "?ver" is rebuilt with the current tag, and a tag saved
            ' earlier is never returned as is. These rewrites are only returned, never saved.
            If InStr(s, "?ver") Then
                s = "http://www.vendor.example/blog/?ver=" & VersionBy
            End If

            Return s
        End Get
        Set(ByVal value As String)

            SetSetting("DefaultHomepage", value)

        End Set
    End Property
    Property DataPath() As String
        '=======================================================================
        ' Myconfig file gets the config file path
        ' Therfore the data path is path to config file
        '=======================================================================

        Get

            Dim s As String
            Try

                ' Example: MyPath "D:\Data\data\PC1-user1-settings.xml" gives "D:\Data\data". If
                ' GetDirectoryName throws, s stays Nothing. The setter ignores its value.
                s = System.IO.Path.GetDirectoryName(MyPath)


            Catch ex As Exception

            End Try
            Return s
        End Get
        Set(ByVal Value As String)

        End Set
    End Property

    Property GroupCollaps() As Boolean
        Get
            Dim s As Boolean

            Try
                s = CBool(GetSetting("GroupCollaps"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)
            SetSetting("GroupCollaps", CStr(value))
        End Set
    End Property

    Property TasksExpanded() As Boolean
        Get
            Dim s As Boolean = False

            Try
                s = CBool(GetSetting("TasksExpanded"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)
            SetSetting("TasksExpanded", CStr(value))
        End Set
    End Property

    Property QuickConnectExpanded() As Boolean
        Get
            Dim s As Boolean = False

            Try
                s = CBool(GetSetting("QuickConnectExpanded"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)
            SetSetting("QuickConnectExpanded", CStr(value))
        End Set
    End Property

    Property ComputerCollaps() As Boolean
        Get
            Dim s As Boolean

            Try
                s = CBool(GetSetting("ComputerCollaps"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)
            SetSetting("ComputerCollaps", CStr(value))
        End Set
    End Property


    ''' <summary>
    ''' Not stored in the settings file. The flag is whether a debug.true file exists beside the
    ''' executable, so it holds for every settings file used by that installation.
    ''' </summary>
    Property ShouldDebug() As Boolean
        Get
            Dim s As Boolean
            Try
                s = System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\debug.true")
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)

            ' True writes the marker with one line of text, and False deletes it; File.Delete does
            ' not complain when the file is already gone. Other I/O failures, such as a program
            ' folder without write access, are swallowed, so the flag can stay unchanged without
            ' notice.
            Select Case value
                Case True
                    Try
                        Dim t As New System.IO.StreamWriter(System.Windows.Forms.Application.StartupPath & "\debug.true")
                        t.WriteLine("Debug")
                        t.Close()
                        t.Dispose()

                    Catch ex As Exception

                    End Try
                Case Else
                    Try
                        System.IO.File.Delete(System.Windows.Forms.Application.StartupPath & "\debug.true")
                    Catch ex As Exception

                    End Try

            End Select

        End Set
    End Property

    Property PingFirst() As Boolean
        Get
            Dim s As Boolean = False

            Try
                ' A value CBool cannot read, including an unset key, yields True here through the
                ' Catch. Only text that converts to False turns the ping off.
                s = CBool(GetSetting("PingFirst"))
            Catch ex As Exception
                s = True
            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)
            SetSetting("PingFirst", CStr(value))
        End Set
    End Property
    Property GroupsHeight() As String
        Get
            Try
                Dim s As String = GetSetting("GroupsHeight")
                ' An unset key reads as "230" and is not stored.
                If s = "" Then
                    s = "230"
                End If
                Return (s)
            Catch ex As Exception

            End Try

        End Get
        Set(ByVal value As String)
            SetSetting("GroupsHeight", value)
        End Set
    End Property

    Property QuickLaunchCollaps() As Boolean
        Get
            Dim s As Boolean

            Try
                s = CBool(GetSetting("QuickLaunchCollaps"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)
            SetSetting("QuickLaunchCollaps", CStr(value))
        End Set
    End Property

    Property Window_Height() As Integer
        Get
            Dim s As Integer

            Try
                ' CInt converts numeric text and throws on "" or words, leaving s at 0, so an
                ' unset size reads as 0.
                s = CInt(GetSetting("Window_Height"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal Value As Integer)
            SetSetting("Window_Height", CStr(Value))
        End Set
    End Property

    Property Window_Width() As Integer
        Get
            Dim s As Integer

            Try
                s = CInt(GetSetting("Window_Width"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal Value As Integer)
            SetSetting("Window_Width", CStr(Value))
        End Set
    End Property
    Property Workgroup() As String
        Get
            Dim s As String

            s = GetSetting("Workgroup")

            Return s
        End Get
        Set(ByVal Value As String)
            SetSetting("Workgroup", Value)
        End Set
    End Property

    Property LastFlavor() As String
        Get
            Dim s As String

            s = GetSetting("LastFlavor")

            Return s
        End Get
        Set(ByVal Value As String)
            SetSetting("LastFlavor", Value)
        End Set
    End Property

    Property VNCPath() As String
        Get
            Dim s As String

            s = GetSetting("VNCPath")

            Return s
        End Get
        Set(ByVal Value As String)
            SetSetting("VNCPath", Value)
        End Set
    End Property


    Property DotNetPath() As String
        Get
            Dim s As String

            s = GetSetting("DotNetPath")

            Return s
        End Get
        Set(ByVal Value As String)
            SetSetting("DotNetPath", Value)
        End Set
    End Property

    Property databasepath() As String
        Get
            Dim s As String = ""

            s = GetSetting("databasepath")
            ' An unset path is filled with a default database file under the user's Documents
            ' folder and written back. Every later read returns that stored path without
            ' rebuilding it.
            If s = "" Then
                s = New System.IO.DirectoryInfo(System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)).FullName & "\VNCScan\Data\vncscan.mdb"
                SetSetting("databasepath", s)
            End If

            Return s
        End Get
        Set(ByVal Value As String)
            SetSetting("databasepath", Value)
        End Set
    End Property
    Property GroupsPath() As String
        Get
            Dim s As String
            s = GetSetting("GroupsPath")

            Return s
        End Get
        Set(ByVal Value As String)
            SetSetting("GroupsPath", Value)
        End Set
    End Property
    Property WindowState() As String
        Get
            Dim s As String

            s = GetSetting("WindowState")

            Return s
        End Get
        Set(ByVal Value As String)
            SetSetting("WindowState", Value)
        End Set
    End Property

    Property SortOrder() As String
        Get
            Return GetSetting("SortOrder")
        End Get
        Set(ByVal value As String)
            SetSetting("SortOrder", value)
        End Set
    End Property

    Property Name() As String
        Get
            Dim s As String

            s = GetSetting("Name")

            Return s
        End Get
        Set(ByVal Value As String)
            SetSetting("Name", Value)
        End Set
    End Property
    Property SN() As String
        Get
            Dim s As String

            s = GetSetting("SN")

            Return s
        End Get
        Set(ByVal Value As String)
            SetSetting("SN", Value)
        End Set
    End Property
    Property DisableDNSCheck() As Boolean
        Get
            '=======================================================================
            ' Check the Registry for the DisableDNSCheck key
            ' VNCSCAN\DisableDNSCheck
            '=======================================================================
            Dim isDisabled As Boolean = False
            ' Kept in the current user's registry rather than the settings file, so switching
            ' settings files does not change it. CreateSubKey opens the key, or creates it when
            ' absent.
            Dim regkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\VNCScan")
            Try
                ' A missing value comes back as Nothing, which LCase and the comparison treat as
                ' "", so it reads False. Only "true", in any case, enables the flag. The Finally
                ' closes the key on both return paths.
                If LCase(regkey.GetValue("DisableDNSCheck")) = "true" Then
                    isDisabled = True
                Else
                    isDisabled = False
                End If


            Catch
                Return isDisabled
            Finally
                regkey.Close()
            End Try
            Return isDisabled

        End Get
        Set(ByVal value As Boolean)
            Dim regkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\VNCScan")


            ' Writes "True" or "False" and flushes the key straight away, independent of this
            ' class's Flush.
            regkey.SetValue("DisableDNSCheck", value.ToString)
            regkey.Flush()
            regkey.Close()

        End Set
    End Property
    Function GetGroupRank(ByVal GroupName As String) As Integer
        ' The rank comes straight from GroupSettings; GetGroups reads the same Ranking when
        ' SortSpecial is on.
        GetGroupRank = GroupSettings.Ranking(GroupName)
    End Function

    ''' <summary>
    ''' Runs the caller's SQL against the database at databasepath and splits the rows by
    ''' strFreeField1 read as a Boolean. With Domains True, only rows whose field converts to True
    ''' are returned; otherwise the result holds rows whose field is False, empty or unconvertible.
    ''' The query must return GroupName and strFreeField1 columns. GetDomains calls this with all of
    ''' tblGroups.
    ''' </summary>
    Public Function GetGroupNamesSQL(ByVal SQL As String, ByVal Domains As Boolean) As ArrayList
        GetGroupNamesSQL = New ArrayList


        Dim mdbPath As String = PS.databasepath
        Dim cnStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mdbPath & ";Persist Security Info=False"
        Dim cnProd As New System.Data.OleDb.OleDbConnection(cnStr)
        ' The connection was just created, so this check opens it every time.
        If cnProd.State <> ConnectionState.Open Then
            cnProd.Open()
        End If

        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim drProd As System.Data.OleDb.OleDbDataReader

        cmd = New System.Data.OleDb.OleDbCommand(SQL, cnProd)
        drProd = cmd.ExecuteReader()

        If drProd.HasRows Then

            While drProd.Read()
                If Domains = True Then
                    Dim DomExists As Boolean = False
                    Try
                        ' CBool of an empty field throws; the Catch leaves DomExists False, so
                        ' such a row counts among plain groups, not domains.
                        DomExists = CBool(drProd("strFreeField1").ToString)
                    Catch ex As Exception
                        Debug.WriteLine(ex.ToString)


                    End Try
                    If DomExists Then
                        GetGroupNamesSQL.Add(drProd("GroupName").ToString)
                    End If

                Else


                    Dim DomExists As Boolean = False
                    Try
                        DomExists = CBool(drProd("strFreeField1").ToString)
                    Catch ex As Exception


                    End Try
                    If Not DomExists Then
                        GetGroupNamesSQL.Add(drProd("GroupName").ToString)
                    End If
                End If

            End While

        End If
        cnProd.Close()


    End Function
    ''' <summary>
    ''' The group list comes from one of two sources depending on AccessDb: the section names of the
    ''' XML file at GroupsPath, or the tblGroups rows not marked as domains. An empty result creates
    ''' and returns a single "Default Group". The list is sorted by the default ArrayList comparer
    ''' before it is returned.
    ''' </summary>
    Public Function GetGroupsSimpleAL() As ArrayList

        GetGroupsSimpleAL = New ArrayList
        If Not AccessDb Then
            ' In the XML branch, each section of the groups file counts as one group name.
            Dim x As New clsXML.Settings("Test", PS.GroupsPath)
            GetGroupsSimpleAL = x.GetSectionNamesAL
        Else


            Dim mdbPath As String = PS.databasepath
            Dim cnStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mdbPath & ";Persist Security Info=False"
            Dim cnProd As New System.Data.OleDb.OleDbConnection(cnStr)
            If cnProd.State <> ConnectionState.Open Then
                cnProd.Open()
            End If

            Dim cmd2 As New System.Data.OleDb.OleDbCommand("SELECT * FROM tblGroups ORDER BY GroupName", cnProd)
            Dim drProd2 As System.Data.OleDb.OleDbDataReader = cmd2.ExecuteReader()
            Dim DomExists As String

            If drProd2.HasRows Then
                While drProd2.Read()
                    Try
                        DomExists = drProd2("strFreeField1").ToString
                    Catch ex As Data.OleDb.OleDbException
                        DW(ex.ToString)


                    End Try
                    ' Here the field is compared as text with "True" rather than converted, so a
                    ' row holding "1", which GetGroupNamesSQL would class as a domain, stays in
                    ' this list.
                    If DomExists <> "True" Then


                        GetGroupsSimpleAL.Add(drProd2("GroupName").ToString)

                    End If

                End While

            End If
            drProd2.Close()
            cnProd.Close()

        End If

        ' Guarantees at least one entry: the group is added through a new clsGroupSettings and
        ' also added to the returned list.
        If GetGroupsSimpleAL.Count = 0 Then

            Dim GS As New clsGroupSettings
            GS.AddGroup("Default Group")
            GetGroupsSimpleAL.Add("Default Group")
        End If

        GetGroupsSimpleAL.Sort()

    End Function
    ''' <summary>
    ''' Collects the non-empty Tag of each group from GetGroupsSimpleAL. Duplicate tags are kept,
    ''' and a group whose lookup throws is skipped.
    ''' </summary>
    Function GetAllTags() As ArrayList
        GetAllTags = New ArrayList
        Try

            Dim a As New ArrayList

            a = GetGroupsSimpleAL()
            Dim i As Integer
            For i = 0 To a.Count - 1
                Try

                    If Module1.GroupSettings.Tag(a(i)) <> "" Then
                        GetAllTags.Add(Module1.GroupSettings.Tag(a(i)))
                    End If
                Catch ex As Exception

                End Try

            Next

        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Returns a two-dimensional array in which column 0 holds a group name and column 1 its
    ''' position. With SortSpecial on, each group is paired with a rank, the pairs are sorted
    ''' through the MDAs library and the names are copied out in that order. Otherwise names are
    ''' placed in the order GetGroupsSimpleAL returns before Array.Sort is attempted.
    ''' </summary>
    Function GetGroups() As String(,)

        Dim a As New ArrayList()
        Dim ss As New valdeRa.MDAs.Sorting
        Dim b As New valdeRa.MDAs.Utility
        a = GetGroupsSimpleAL()

        Dim c(a.Count, 2) As String

        If PS.SortSpecial Then
            Dim d(a.Count - 1, 1) As Object
            Dim i As Integer
            For i = 0 To a.Count - 1

                d(i, 1) = a(i)
                ' A stored rank is used through Val, and a group without one takes its list index
                ' as its rank. Example: "Lab" ranked "2" and "Office" unranked at index 1 give the
                ' pairs (2, Lab) and (1, Office).
                Dim x As String = Module1.GroupSettings.Ranking(a(i))
                If x <> "" Then
                    d(i, 0) = Val(x)
                Else
                    d(i, 0) = CDbl(i)
                End If


            Next

            Dim mc As valdeRa.MDAs.MultiDimensionalArrayComparer
            ' A failed sort is swallowed, leaving d in the order it was built.
            Try
                mc = New valdeRa.MDAs.MultiDimensionalArrayComparer

                valdeRa.MDAs.Sorting.Sort(d, valdeRa.MDAs.MultiDimensionalSortType.Surface, mc)

            Catch ex As Exception

            End Try
            ' Copies names out in d's order. Column 1 receives the new position, not the rank.
            For i = 0 To UBound(d)
                Try
                    c(i, 0) = d(i, 1)
                    c(i, 1) = i
                Catch ex As Exception

                End Try
            Next
        Else

            Dim i As Integer
            For i = 0 To a.Count - 1

                c(i, 0) = a(i)
                c(i, 1) = i

            Next
            Try

                Array.Sort(c)


            Catch ex As Exception

            End Try
        End If


        GetGroups = c


    End Function
    Function GetDomains() As ArrayList
        GetDomains = New ArrayList
        ' Domains are the tblGroups rows whose strFreeField1 converts to True; plain groups come
        ' from GetGroupsSimpleAL.
        GetDomains = GetGroupNamesSQL("SELECT * FROM tblGroups", True)


    End Function
    ''' <summary>
    ''' GetGroups reads this to choose ordering by rank over ordering by name.
    ''' </summary>
    Property SortSpecial() As Boolean

        Get
            Dim s As Boolean = False

            Try
                s = CBool(GetSetting("SortSpecial"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)

            SetSetting("SortSpecial", CStr(value))
        End Set
    End Property
    Property ThumbnailRefresh() As Integer
        Get
            Dim t As Integer
            Dim u As Integer

            Try
                u = Val(GetSetting("ThumbnailRefresh"))
            Catch ex As Exception

            End Try

            ' Values below 5000 are replaced by 10000 and that value is written back, so this
            ' getter changes the settings document. Unset or non-numeric text, which Val reads as
            ' 0, is replaced the same way. Example: "3000" returns 10000 and stores "10000";
            ' "8000" returns 8000 unchanged.
            If u >= 5000 Then

                t = u
            Else
                u = 10000


                SetSetting("ThumbnailRefresh", u.ToString)
                t = u
            End If


            Return t
        End Get
        Set(ByVal value As Integer)

            SetSetting("ThumbnailRefresh", value.ToString)
        End Set
    End Property
    Property IgnoreWizard() As Boolean
        Get
            Dim s As Boolean = False

            Try
                s = CBool(GetSetting("IgnoreWizard"))
            Catch ex As Exception

            End Try

            Return s
        End Get
        Set(ByVal value As Boolean)

            SetSetting("IgnoreWizard", CStr(value))
        End Set
    End Property

End Class
End Namespace
