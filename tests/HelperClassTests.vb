Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports Xunit
Imports EldaRix

''' <summary>
''' The helper classes of 004, each through the code that uses it: port probes, the IP range walk,
''' custom commands as frmMain runs them, remoteExec with the psexec stand-in, the user list
''' sorter of frmCompanyInfo and frmMain's saved list layout.
''' </summary>
Public Class HelperClassTests

    Private Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>A Friend control (WithEvents property) or field of a form.</summary>
    Private Shared Function Part(ByVal owner As Object, ByVal name As String) As Object
        Dim p As PropertyInfo = owner.GetType().GetProperty(name, Hidden)
        If p IsNot Nothing Then Return p.GetValue(owner)
        Return owner.GetType().GetField(name, Hidden).GetValue(owner)
    End Function

    ''' <summary>Calls a private Sub of a form by name and parameter types.</summary>
    Private Shared Sub CallPrivate(ByVal owner As Object, ByVal name As String, ByVal types() As Type, ByVal ParamArray args() As Object)
        Try
            owner.GetType().GetMethod(name, Hidden, Nothing, types, Nothing).Invoke(owner, args)
        Catch ex As TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

    ''' <summary>
    ''' frmMain's own code without its start-up (licence, registry, tray, background threads):
    ''' the form object with only the parts the tested members read: the managed list, the status
    ''' panel and the temp-file timer.
    ''' </summary>
    Private Shared Function MainWindowWithList() As frmMain
        Dim f As frmMain = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(frmMain)), frmMain)
        f.lstClients = New ListViewEx.ListViewEx With {.View = View.Details}
        f.lstClients.CreateControl()
        GetType(frmMain).GetField("_sp1", Hidden).SetValue(f, New StatusBarPanel)
        GetType(frmMain).GetField("_CleanTempTimer", Hidden).SetValue(f, New Timers.Timer)
        Return f
    End Function

    Private Shared Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do Until condition()
            If sw.ElapsedMilliseconds > 10000 Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    Private Shared Function NewToolsLog() As String
        Dim log As String = Path.Combine(Path.GetTempPath(), "tools-" & Guid.NewGuid().ToString("N") & ".log")
        Environment.SetEnvironmentVariable("EldaRix_TOOLS_LOG", log)
        Return log
    End Function

    Private Shared Function LogText(ByVal log As String) As String
        Return If(File.Exists(log), File.ReadAllText(log), "")
    End Function

    <Fact>
    Public Sub PortProbeFindsListenerAndReportsClosedPortClosed()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        Try
            Assert.True(New clsScanOnePort("127.0.0.1", port, 2000).CheckPort())
            Assert.True(New vncscan.clsVNCScanner.clsScanSinglePort().IsResponding("127.0.0.1", port, 2000))
        Finally
            listener.Stop()
        End Try
        Assert.False(New clsScanOnePort("127.0.0.1", port, 2000).CheckPort())
    End Sub

    <Fact>
    Public Sub IPRangeYieldsItsHostAddressesInOrder()
        ' .0 and .255 are not hosts; the walk crosses into the next /24.
        Dim count As Integer = New vncscan.IPCalculator.IPCalc().CountRange("10.0.0.253", "10.0.1.2")
        Assert.Equal(4, count)
        Dim ips() As String = New vncscan.IPCalculator.IPCalc().GetIPs("10.0.0.253", "10.0.1.2", count)
        Assert.Equal(New String() {"10.0.0.253", "10.0.0.254", "10.0.1.1", "10.0.1.2"}, ips)
    End Sub

    <Fact>
    Public Sub CustomCommandAddedIsRunByMainWindowOnTheSelectedComputer()
        NewSettingsRoot()
        ' As frmMain's "new command" link saves what dlgNewCommand returns.
        Call New VNCScanSettings.CustomCommands().AddCommand("ping -n 1 %host%", "Ping it", "", False)
        PS.PingFirst = False
        Dim f As frmMain = MainWindowWithList()
        Dim item As ListViewItem = f.lstClients.Items.Add("pc1")
        item.SubItems.Add("127.0.0.1")
        item.Selected = True
        Dim log As String = NewToolsLog()
        Dim batch As String = Path.Combine(Application.StartupPath, "tmpcmd.cmd")
        Try
            CallPrivate(f, "RunCustomCommand", {GetType(String)}, "Ping it")
            Assert.True(WaitFor(Function() LogText(log).Contains("> del ")), LogText(log))
            Assert.Contains("> ping -n 1 pc1", LogText(log))
        Finally
            CType(Part(f, "CleanTempTimer"), Timers.Timer).Stop()
            File.Delete(batch)
        End Try
    End Sub

    <Fact>
    Public Sub RemoteScriptRunsThroughPsexecWithHostCredentialsAndScript()
        Dim root As String = NewSettingsRoot()
        PS.ScriptsRoot = root & "\jobs"
        PS.ScriptEngine = "psexec.exe"
        PS.WindowsUserName = "admin"
        PS.WindowsPassword = CStr(CallGlobal("Encrypt", "s3cret", "admin"))
        ' The job saved as the script editor saves it.
        Using editor As New frmRemoteScript(False)
            CType(Part(editor, "txtJobName"), Control).Text = "Hello"
            CType(Part(editor, "txtScript"), Control).Text = "echo hi"
            CType(Part(editor, "cmdSave"), ToolStripButton).PerformClick()
        End Using
        Assert.True(File.Exists(root & "\jobs\Hello\script.xml"))
        Dim log As String = NewToolsLog()
        Dim said As New List(Of String)
        Dim runner As New remoteExec
        AddHandler runner.OutPut, Sub(text) said.Add(text)
        ' The script goes to the host's admin share first. Mono maps \\127.0.0.1\C$ to the local
        ' /127.0.0.1/C$, which only root may create; it is removed again.
        Dim share As String = "/127.0.0.1"
        Dim shareWasThere As Boolean = Directory.Exists(share)
        Try
            runner.StartScripting("127.0.0.1", "Hello", "", "127.0.0.1", False, True)
        Finally
            If Not shareWasThere AndAlso Directory.Exists(share) Then Directory.Delete(share, True)
        End Try
        Dim line As String = LogText(log)
        If said.Exists(Function(t) t.Contains("copying Hello to \\127.0.0.1\C$\temp\vncscan failed")) Then
            ' No share to copy to: the run stops there and psexec is not started.
            Assert.Equal("", line)
            Return
        End If
        ' Mono passes psexec the arguments with their backslashes dropped.
        Assert.True(line.StartsWith("psexec.exe "), String.Join(vbLf, said) & vbLf & line)
        Assert.Contains("127.0.0.1 -u admin -p s3cret", line)
        Assert.Contains("script.cmd", line)
    End Sub

    <Fact>
    Public Sub CompanyUserListSortsByClickedColumnBothWays()
        NewSettingsRoot()
        ' Users as frmUserProperties saves them: name, then fields.
        For Each u As String() In {New String() {"al", "b@x", "Manager"}, New String() {"bo", "c@x", "Admin"}, New String() {"cy", "a@x", "Tech"}}
            Dim user As New VNCScanSettings.Users(u(0), "Acme")
            user.EmailAddress = u(1)
            user.Title = u(2)
        Next
        Using f As New frmCompanyInfo("Acme")
            f.Show()
            Dim list As ListView = CType(Part(f, "lstUsers"), ListView)
            Dim names As Func(Of String) = Function() String.Join(",", list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            Assert.Equal("al,bo,cy", names())
            ' The user opens the Users tab and clicks the Title header twice.
            Dim tabs As TabControl = CType(Part(f, "TabControl1"), TabControl)
            tabs.SelectedTab = CType(Part(f, "TabPage3"), TabPage)
            Dim click As MethodInfo = GetType(ListView).GetMethod("OnColumnClick", Hidden)
            click.Invoke(list, {New ColumnClickEventArgs(2)})
            Dim first As String = names()
            click.Invoke(list, {New ColumnClickEventArgs(2)})
            Dim second As String = names()
            ' By title: Admin (bo), Manager (al), Tech (cy). The dialog's one sorter turns round on
            ' every sort, and loading the list was the first, so this click gives descending.
            Assert.Equal("cy,al,bo", first)
            Assert.Equal("bo,al,cy", second)
        End Using
    End Sub

    <Fact>
    Public Sub ManagedListLayoutSavedIsRestored()
        Dim f As frmMain = MainWindowWithList()
        Dim list As ListView = f.lstClients
        For Each w As Integer In {50, 80, 120}
            list.Columns.Add("c" & w, w)
        Next
        list.Columns(2).DisplayIndex = 0
        Dim config As String = Path.Combine(Application.StartupPath, "ListViewSettings.config")
        Try
            CallPrivate(f, "SaveListViewSettings", Type.EmptyTypes)
            Assert.True(File.Exists(config))
            For Each c As ColumnHeader In list.Columns
                c.Width = 10
            Next
            list.Columns(0).DisplayIndex = 0
            CallPrivate(f, "RestoreListViewSettings", Type.EmptyTypes)
            Assert.Equal({50, 80, 120}, list.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Width).ToArray())
            Assert.Equal(0, list.Columns(2).DisplayIndex)
        Finally
            File.Delete(config)
        End Try
    End Sub

End Class
