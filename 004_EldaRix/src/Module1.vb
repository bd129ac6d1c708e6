''' <summary>
''' The program's globals: the settings objects frmMain creates at start, the selected group, the
''' debug log, the data paths, stored credentials and the small network helpers the forms share.
''' Names that already stand elsewhere (clsGeneral, clsPassBook, Selrolio.CoolStuff, PS, gComputer)
''' are forwarded to them, not written again.
''' </summary>
Module Module1

#Region "Settings objects and state"
    Public PS As VNCScanSettings.clsProgramSettings
    Public GroupSettings As VNCScanSettings.clsGroupSettings
    Public gComputer As VNCScanSettings.ClientSettings
    Public MaintLog As clsMaintLog
    Public SelectedGroup As String = ""
    ''' <summary>
    ''' Set by frmMain from the debug.true files; DW writes only while it is True.
    ''' </summary>
    Public ShouldDebug As Boolean
    ''' <summary>
    ''' True: groups and computers live in the Jet database; False: in XML files under
    ''' GetClientsPath. Nothing in the program sets it, so the database is used.
    ''' </summary>
    Public AccessDb As Boolean = True
    ''' <summary>
    ''' The settings root. A field, not PS's property: frmMain.New works it out before PS exists and
    ''' then copies it into PS (PS.SettingsRoot = SettingsRoot).
    ''' </summary>
    Public SettingsRoot As String = ""
    Public GroupsRoot As String = ""
    Public aKey As Microsoft.Win32.RegistryKey
    Public CoolStuff As New Selrolio.CoolStuff
#End Region

#Region "PS's properties under their global names"
    Public Property PushPath As String
        Get
            Return PS.PushPath
        End Get
        Set(ByVal value As String)
            PS.PushPath = value
        End Set
    End Property
    Public Property ScriptsRoot As String
        Get
            Return PS.ScriptsRoot
        End Get
        Set(ByVal value As String)
            PS.ScriptsRoot = value
        End Set
    End Property
    Public Property GroupsPath As String
        Get
            Return PS.GroupsPath
        End Get
        Set(ByVal value As String)
            PS.GroupsPath = value
        End Set
    End Property
    Public Property VNCPath As String
        Get
            Return PS.VNCPath
        End Get
        Set(ByVal value As String)
            PS.VNCPath = value
        End Set
    End Property
    Public Property SN As String
        Get
            Return PS.SN
        End Get
        Set(ByVal value As String)
            PS.SN = value
        End Set
    End Property
    Public ReadOnly Property DataPath As String
        Get
            Return PS.DataPath
        End Get
    End Property
    Public ReadOnly Property SettingsPath As String
        Get
            Return PS.SettingsPath
        End Get
    End Property
#End Region

#Region "Forwarders"
    Public Function Decrypt(ByVal Text As String, ByVal Key As String) As String
        Return clsGeneral.Decrypt(Text, Key)
    End Function
    Public Function Encrypt(ByVal Text As String, ByVal Key As String) As String
        Return clsGeneral.Encrypt(Text, Key)
    End Function
    Public Function IsRealIP(ByVal IPAddress As String) As Boolean
        Return clsGeneral.IsRealIP(IPAddress)
    End Function
    Public Function ResolveToIP(ByVal HostName As String) As String
        Return Selrolio.CoolStuff.ResolveToIP(HostName)
    End Function
    Public Function ShouldUseIP(ByVal ComputerName As String, ByVal GroupName As String) As Boolean
        Return gComputer.ShouldUseIP(ComputerName, GroupName)
    End Function
    ''' <summary>
    ''' clsPassBook's AuthUser (net use to \\computer\admin$). A failure to build the pass book
    ''' counts as not authenticated.
    ''' </summary>
    Public Function AuthUser(ByVal UserName As String, ByVal Password As String, ByVal Computer As String) As Boolean
        Try
            Return New clsPassBook().AuthUser(UserName, Password, Computer)
        Catch ex As Exception
            DW("AuthUser failed for " & Computer & ": " & ex.Message)
            Return False
        End Try
    End Function
#End Region

#Region "Debug log"
    Private ReadOnly DWLock As New Object

    ''' <summary>
    ''' Appends one line to today's debug log, SettingsRoot\data\MACHINE.log.Y.M.D.log (the file
    ''' frmMain's "view debug log" opens), or beside the program while that folder is missing. Only
    ''' while ShouldDebug; errors are swallowed so logging never breaks the caller.
    ''' </summary>
    Public Sub DW(ByVal Text As String)
        If Not ShouldDebug Then Exit Sub
        Try
            Dim Folder As String = Application.StartupPath & "\"
            If SettingsRoot <> "" AndAlso IO.Directory.Exists(SettingsRoot & "\data\") Then Folder = SettingsRoot & "\data\"
            SyncLock DWLock
                Using sw As New IO.StreamWriter(Folder & Environment.MachineName & ".log." & Now.Year & "." & Now.Month & "." & Now.Day & ".log", True)
                    sw.WriteLine(Now.ToString & " - " & Text)
                End Using
            End SyncLock
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs a worker's change to a window (status lines, counts, progress, cursor, buttons) on the
    ''' window's thread, in the order the workers asked; once the window has closed it is dropped.
    ''' </summary>
    Public Sub OnWindowThread(ByVal Window As Control, ByVal Change As MethodInvoker)
        Try
            Window.BeginInvoke(Change)
        Catch ex As InvalidOperationException
        End Try
    End Sub
#End Region

#Region "Data paths"
    ''' <summary>
    ''' PS's settings root &amp; "\data", or the global SettingsRoot's while PS is not made yet.
    ''' </summary>
    Private Function GetDataFolder() As String
        If PS IsNot Nothing AndAlso PS.SettingsRoot <> "" Then Return PS.SettingsRoot & "\data"
        Return SettingsRoot & "\data"
    End Function

    ''' <summary>
    ''' Folder of the XML files kept per group and computer (group.xml, host_maint.xml,
    ''' connectionlogs.xml, Company_*.xml, listfields.xml).
    ''' </summary>
    Public Function GetClientsPath() As String
        Return GetDataFolder()
    End Function

    Public Function GetCommandsPath() As String
        Return GetDataFolder() & "\commands.xml"
    End Function

    ''' <summary>
    ''' The groups file: PS.GroupsPath when it names a file; frmMain sets it to the data folder, so
    ''' then groups.xml in that folder.
    ''' </summary>
    Public Function GetGroupsPath() As String
        If PS IsNot Nothing AndAlso IO.Path.HasExtension(PS.GroupsPath) Then Return PS.GroupsPath
        Return GetDataFolder() & "\groups.xml"
    End Function

    ''' <summary>
    ''' Remembers the data root for the next start: frmMain reads HKCU\SOFTWARE\VNCScan
    ''' SettingsDataPath before anything else.
    ''' </summary>
    Public Sub SetDefaultDataPath_settings(ByVal Path As String)
        Try
            Using k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\VNCScan")
                k.SetValue("SettingsDataPath", Path)
            End Using
        Catch ex As Exception
            DW("Could not store the data path " & Path & ": " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Credentials"
    ''' <summary>
    ''' {user, password} for a computer: its own Windows logon if one is stored, else its group's,
    ''' else the program's. Passwords are stored encrypted with the user name as key. {"", ""} when
    ''' none is stored.
    ''' </summary>
    Public Function GetUserName(ByVal GroupName As String, ByVal ComputerName As String) As String()
        Dim User As String = "", Password As String = ""
        Try
            If ComputerName <> "" AndAlso gComputer IsNot Nothing Then
                User = gComputer.WindowsUserName(ComputerName, GroupName)
                If User <> "" Then Password = Decrypt(gComputer.WindowsPassword(ComputerName, GroupName), User)
            End If
            If User = "" AndAlso GroupName <> "" AndAlso GroupSettings IsNot Nothing Then
                User = GroupSettings.WindowsUserName(GroupName)
                If User <> "" Then Password = Decrypt(GroupSettings.WindowsPassword(GroupName), User)
            End If
            If User = "" AndAlso PS IsNot Nothing Then
                User = PS.WindowsUserName
                If User <> "" Then Password = Decrypt(PS.WindowsPassword, User)
            End If
        Catch ex As Exception
            DW("GetUserName " & ComputerName & ": " & ex.Message)
        End Try
        Return New String() {If(User, ""), If(Password, "")}
    End Function

    ''' <summary>
    ''' Authenticates to a computer (at Address when given) with the credentials GetUserName
    ''' finds for it. False when none are stored or the logon fails.
    ''' </summary>
    Public Function GlobalAuth(ByVal Computer As String, ByVal GroupName As String, Optional ByVal Address As String = "") As Boolean
        Dim Cred() As String = GetUserName(GroupName, Computer)
        If Cred(0) = "" Then Return False
        If Address = "" Then Address = Computer
        DW("Authenticating to " & Address & " as " & Cred(0))
        Return AuthUser(Cred(0), Cred(1), Address)
    End Function

    ''' <summary>
    ''' DOMAIN\user or user@domain as {user, domain}; a plain name gives {name, ""}.
    ''' </summary>
    Public Function SplitDomain(ByVal UserName As String) As String()
        If UserName Is Nothing Then UserName = ""
        Dim i As Integer = UserName.IndexOf("\"c)
        If i >= 0 Then Return New String() {UserName.Substring(i + 1), UserName.Substring(0, i)}
        i = UserName.IndexOf("@"c)
        If i >= 0 Then Return New String() {UserName.Substring(0, i), UserName.Substring(i + 1)}
        Return New String() {UserName, ""}
    End Function

    ''' <summary>
    ''' A password as one quoted argument of a batch line: CR/LF dropped, % doubled so nothing
    ''' expands, a quote doubled (stays quoted for cmd and reads as one quote). "" stays "", so the
    ''' caller can leave the switch out.
    ''' </summary>
    Public Function ScriptablePassword(ByVal Password As String) As String
        If Password = "" Then Return ""
        Dim s As String = Replace(Replace(Password, vbCr, ""), vbLf, "")
        s = Replace(Replace(s, "%", "%%"), """", """""")
        Return """" & s & """"
    End Function

    ''' <summary>
    ''' The VNC password as VNC servers and viewers store it: the first 8 characters, zero-padded,
    ''' DES-encrypted with the fixed key of the VNC authentication scheme. Hex bytes, comma-separated
    ''' for a .reg "hex:" value when Commas is True, run together for a viewer config otherwise.
    ''' </summary>
    Public Function strEncPass(ByVal Password As String, ByVal Commas As Boolean) As String
        If Password = "" Then Return ""
        Dim Plain(7) As Byte
        Dim Chars() As Byte = System.Text.Encoding.ASCII.GetBytes(Password)
        Array.Copy(Chars, Plain, Math.Min(8, Chars.Length))
        ' The VNC key {23,82,107,6,35,78,88,7} with the bits of each byte reversed, as DES takes it.
        Dim Key() As Byte = {&HE8, &H4A, &HD6, &H60, &HC4, &H72, &H1A, &HE0}
        Using des As New System.Security.Cryptography.DESCryptoServiceProvider
            des.Mode = System.Security.Cryptography.CipherMode.ECB
            des.Padding = System.Security.Cryptography.PaddingMode.None
            Dim Enc() As Byte = des.CreateEncryptor(Key, New Byte(7) {}).TransformFinalBlock(Plain, 0, 8)
            Return String.Join(If(Commas, ",", ""), Enc.Select(Function(b) b.ToString("x2")))
        End Using
    End Function
#End Region

#Region "Text"
    ''' <summary>
    ''' Text for a database value: NUL and other control characters except tab, CR and LF are
    ''' dropped. Quotes stay as typed, since values go in as parameters. Nothing gives "".
    ''' </summary>
    Public Function MakeDBNice(ByVal Text As String) As String
        If Text Is Nothing Then Return ""
        Dim sb As New System.Text.StringBuilder(Text.Length)
        For Each c As Char In Text
            If Not Char.IsControl(c) OrElse c = vbTab OrElse c = vbCr OrElse c = vbLf Then sb.Append(c)
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Text for names and XML values: as MakeDBNice (XML cannot hold those characters), then trimmed.
    ''' </summary>
    Public Function MakeNice(ByVal Text As String) As String
        Return MakeDBNice(Text).Trim
    End Function
#End Region

#Region "Network"
    ''' <summary>
    ''' One ICMP echo with a one-second wait.
    ''' </summary>
    Public Function sPing(ByVal Host As String) As Boolean
        If Host = "" Then Return False
        Try
            Using p As New Net.NetworkInformation.Ping
                Return p.Send(Host, 1000).Status = Net.NetworkInformation.IPStatus.Success
            End Using
        Catch ex As Exception
            DW("Ping " & Host & ": " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A host counts as Windows when it accepts a connection on the Windows file-sharing ports
    ''' (445, then 139), which is what the remote jobs need.
    ''' </summary>
    Public Function IsWindows(ByVal Host As String) As Boolean
        If Host = "" Then Return False
        For Each Port As Integer In New Integer() {445, 139}
            Try
                Using tc As New Net.Sockets.TcpClient
                    Dim ar As IAsyncResult = tc.BeginConnect(Host, Port, Nothing, Nothing)
                    If ar.AsyncWaitHandle.WaitOne(1500) AndAlso tc.Connected Then
                        tc.EndConnect(ar)
                        Return True
                    End If
                End Using
            Catch ex As Exception
            End Try
        Next
        DW(Host & " shows no Windows file sharing")
        Return False
    End Function

    ''' <summary>
    ''' Empties the local DNS cache (ipconfig /flushdns) so that scans resolve afresh.
    ''' </summary>
    Public Sub FlushDNS()
        Try
            Dim psi As New ProcessStartInfo("ipconfig.exe", "/flushdns")
            psi.UseShellExecute = False
            psi.CreateNoWindow = True
            psi.WindowStyle = ProcessWindowStyle.Hidden
            Using p As Process = Process.Start(psi)
                p.WaitForExit(10000)
            End Using
        Catch ex As Exception
            DW("FlushDNS: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mails the state of a host through PS's SMTP server (PS.SMTPServer, from PS.FromAddress to
    ''' ToAddress, or to PS.FromAddress when that is empty). Returns "" when sent, else the error.
    ''' </summary>
    Public Function SendEmail(ByVal Host As String, ByVal VNC As Boolean, ByVal Online As Boolean, ByVal RDP As Boolean, ByVal Status As String,
                              ByVal SMTPUser As String, ByVal SMTPPassword As String, ByVal SSL As Boolean, ByVal Port As String,
                              ByVal WasVNC As Boolean, ByVal WasRDP As Boolean, ByVal WasOnline As Boolean, ByVal ToAddress As String) As String
        Try
            If PS.SMTPServer = "" Or PS.FromAddress = "" Then Return "No SMTP server or from address is set."
            If ToAddress = "" Then ToAddress = PS.FromAddress
            Dim Body As String = "Computer: " & Host & vbCrLf &
                "Responding: " & Online & " (was " & WasOnline & ")" & vbCrLf &
                "VNC: " & VNC & " (was " & WasVNC & ")" & vbCrLf &
                "RDP: " & RDP & " (was " & WasRDP & ")" & vbCrLf &
                "Time: " & Now.ToString & vbCrLf
            Using msg As New Net.Mail.MailMessage(PS.FromAddress, ToAddress, Status & ": " & Host, Body)
                Using smtp As New Net.Mail.SmtpClient(PS.SMTPServer, If(IsNumeric(Port), CInt(Port), 25))
                    smtp.EnableSsl = SSL
                    smtp.Timeout = 20000
                    If SMTPUser <> "" Then smtp.Credentials = New Net.NetworkCredential(SMTPUser, SMTPPassword)
                    smtp.Send(msg)
                End Using
            End Using
            DW("Mail about " & Host & " sent to " & ToAddress)
            Return ""
        Catch ex As Exception
            DW("SendEmail: " & ex.ToString)
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' The ImagePath of a service under SYSTEM\CurrentControlSet\Services of BaseKey (a remote
    ''' machine's HKLM), or Nothing when the service has no key. The key is opened, not created.
    ''' </summary>
    Public Function ReadServiceImagePath(ByVal BaseKey As Microsoft.Win32.RegistryKey, ByVal Service As String) As String
        Using svckey As Microsoft.Win32.RegistryKey = BaseKey.OpenSubKey("SYSTEM\CurrentControlSet\Services\" & Service)
            If svckey Is Nothing Then Return Nothing
            Return CStr(svckey.GetValue("ImagePath", Nothing))
        End Using
    End Function
#End Region

End Module
