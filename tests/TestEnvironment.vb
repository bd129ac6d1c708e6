Imports System.IO
Imports EldaRix
Imports EldaRix.VNCScanSettings

''' <summary>
''' What several test files share: a fresh settings root with the program's globals (module
''' EldaRix.Module1) set as frmMain's New and InitSettings set them (PS on the per-user settings
''' file, its paths, the database copied from vncscan.mdb.bak, then GroupSettings, gComputer and
''' MaintLog); pumping the message loop; the tools log; answering windows the code shows; and
''' choosing computers in the running main window.
''' </summary>
Friend Module TestEnvironment

    ''' <summary>Makes a new settings root with a fresh database and sets the globals; returns the root.</summary>
    Public Function NewSettingsRoot() As String
        Dim root As String = Path.Combine(Path.GetTempPath(), "eldarix-" & Guid.NewGuid().ToString("N"))
        For Each folder As String In {"data", "jobs", "profiles"}
            Directory.CreateDirectory(Path.Combine(root, folder))
        Next
        Module1.SettingsRoot = root
        Module1.ShouldDebug = False
        Module1.PS = New clsProgramSettings(root & "\data\" & Environment.MachineName & "-" & Environment.UserName & "-settings.xml")
        Module1.PS.SettingsRoot = root
        Module1.PS.databasepath = root & "\data\vncscan.mdb"
        Module1.PS.DataPath = root & "\data"
        Module1.PS.GroupsPath = root & "\data"
        Module1.PS.ProfilePath = root & "\Profiles"
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "vncscan.mdb.bak"), Path.Combine(root, "data", "vncscan.mdb"))
        Module1.GroupSettings = New clsGroupSettings
        Module1.gComputer = New ClientSettings
        Module1.MaintLog = New clsMaintLog
        Module1.SelectedGroup = ""
        Return root
    End Function

    ''' <summary>Pumps the message loop until Condition holds, for up to 15 s; False when it never did.</summary>
    Public Function WaitFor(ByVal Condition As Func(Of Boolean)) As Boolean
        Dim Until As Date = Now.AddSeconds(15)
        While Not Condition()
            If Now > Until Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return True
    End Function

    ''' <summary>The first shown window of type T, waited for as WaitFor waits (the test fails without one).</summary>
    Public Function Open(Of T As Form)() As T
        Dim f As T = Nothing
        WaitFor(Function()
                    f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                    Return f IsNot Nothing
                End Function)
        Xunit.Assert.NotNull(f)
        Return f
    End Function

    ''' <summary>A minimal SMTP server: accepts one session and records what the client sent.</summary>
    Public Sub ServeOneMail(ByVal listener As Net.Sockets.TcpListener, ByVal mail As Text.StringBuilder)
        Using client As Net.Sockets.TcpClient = listener.AcceptTcpClient()
            Dim stream As Net.Sockets.NetworkStream = client.GetStream()
            Dim reader As New StreamReader(stream)
            Dim writer As New StreamWriter(stream) With {.AutoFlush = True, .NewLine = vbCrLf}
            writer.WriteLine("220 localhost")
            Dim inData As Boolean = False
            Do
                Dim line As String = reader.ReadLine()
                If line Is Nothing Then Exit Do
                SyncLock mail
                    mail.AppendLine(line)
                End SyncLock
                If inData Then
                    If line = "." Then
                        inData = False
                        writer.WriteLine("250 queued")
                    End If
                ElseIf line.StartsWith("DATA", StringComparison.OrdinalIgnoreCase) Then
                    inData = True
                    writer.WriteLine("354 go ahead")
                ElseIf line.StartsWith("QUIT", StringComparison.OrdinalIgnoreCase) Then
                    writer.WriteLine("221 bye")
                    Exit Do
                Else
                    writer.WriteLine("250 OK")
                End If
            Loop
        End Using
    End Sub

    ''' <summary>The tool stand-ins log to Folder\tools.log from now on; returns that path.</summary>
    Public Function NewToolsLog(ByVal Folder As String) As String
        Dim Log As String = Path.Combine(Folder, "tools.log")
        Environment.SetEnvironmentVariable("EldaRix_TOOLS_LOG", Log)
        Return Log
    End Function

    ''' <summary>What the tool stand-ins logged so far ("" before the first line).</summary>
    Public Function LogText(ByVal Log As String) As String
        Return If(File.Exists(Log), File.ReadAllText(Log), "")
    End Function

    ''' <summary>Until the timer is disposed: Action on each shown window of type T (a modal dialog the code waits for).</summary>
    Public Function Answer(Of T As Form)(ByVal Action As Action(Of T)) As Timer
        Return Watch(Function(f) TypeOf f Is T, Sub(f) Action(CType(f, T)))
    End Function

    ''' <summary>Until the timer is disposed: Action on each message box shown (Mono's MessageBoxForm).</summary>
    Public Function AnswerMessageBoxes(ByVal Action As Action(Of Form)) As Timer
        Return Watch(Function(f) f.GetType().Name = "MessageBoxForm", Action)
    End Function

    ''' <summary>Until the timer is disposed: Yes to each message box shown.</summary>
    Public Function AnswerYes() As Timer
        Return AnswerMessageBoxes(Sub(f) f.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick())
    End Function

    Private Function Watch(ByVal Which As Func(Of Form, Boolean), ByVal Action As Action(Of Form)) As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                   If f.Visible AndAlso Which(f) Then Action(f)
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' In the running main window: adds computers at 127.0.0.1 to Default Group as the add-computer
    ''' path adds them ("connect by IP address" on, as their properties set it), shows the group and
    ''' selects those computers alone.
    ''' </summary>
    Public Sub SelectNewComputer(ByVal Main As frmMain, ByVal ParamArray Names() As String)
        For Each Name As String In Names
            Module1.gComputer.AddNewComputer(Name, "Default Group", "127.0.0.1")
            Module1.gComputer.UseIP(Name, "Default Group") = True
        Next
        Main.GroupsTree.SelectedNode = Main.GroupsTree.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Default Group")
        Main.cmdRefresh.PerformClick()
        Main.lstClients.SelectedItems.Clear()
        For Each Name As String In Names
            Main.lstClients.Items.Cast(Of ListViewItem).First(Function(i) i.Text.ToUpper = Name.ToUpper).Selected = True
        Next
    End Sub

End Module
