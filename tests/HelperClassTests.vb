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
        ' Driven as IPCalc drives it: each FoundHost asks for the next address. .255 and .0 are not
        ' hosts; the walk crosses into the next /24.
        Dim range As New vncscan.IPCalculator.IPRangeCollection
        Dim found As New List(Of String)
        AddHandler range.FoundHost, Sub(ip)
                                        found.Add(ip)
                                        range.MoveNext()
                                    End Sub
        range.tStart = New vncscan.IPCalculator.IPCalc.IPAdd With {.IP1 = 10, .IP2 = 0, .IP3 = 0, .IP4 = 253}
        range.tEnd = New vncscan.IPCalculator.IPCalc.IPAdd With {.IP1 = 10, .IP2 = 0, .IP3 = 1, .IP4 = 2}
        range.MoveNext()
        Assert.True(range.AtEnd)
        Assert.Equal(New String() {"10.0.0.253", "10.0.0.254", "10.0.1.1", "10.0.1.2"}, found.ToArray())
    End Sub

    <Fact>
    Public Sub CustomCommandAddedIsRunByMainWindowOnTheSelectedComputer()
        Dim root As String = Path.Combine(Path.GetTempPath(), "eldarix-" & Guid.NewGuid().ToString("N"))
        Dim log As String = NewToolsLog(root)
        Dim main As frmMain = StartMainWindow(root)
        Try
            ' Tools > Edit Custom Commands > New, answered in dlgNewCommand; closing the editor
            ' refills the main window's commands.
            main.Tools10_2.PerformClick()
            Dim editor As frmAddCommand = Application.OpenForms.OfType(Of frmAddCommand)().Single()
            Using Answer(Of dlgNewCommand)(Sub(d)
                                               d.txtName.Text = "Ping it"
                                               d.txtCommand.Text = "ping -n 1 %host%"
                                               d.OK_Button.PerformClick()
                                           End Sub)
                editor.NewToolStripMenuItem.PerformClick()
            End Using
            editor.cmdOK.PerformClick()
            ' The computer menu's Custom Commands entry, made as the menu opens.
            SelectNewComputer(main, "pc1")
            main.ClientsMenu.Show(main.lstClients, New Point(10, 10))
            Dim commands As ToolStripMenuItem = main.ClientsMenu.Items.OfType(Of ToolStripMenuItem)().Single(Function(i) i.Text = "Custom Commands")
            commands.DropDownItems.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "Ping it").PerformClick()
            main.ClientsMenu.Close()
            Assert.True(WaitFor(Function() LogText(log).Contains("> del ")), LogText(log))
            Assert.Contains("> ping -n 1 127.0.0.1", LogText(log))
        Finally
            CloseMainWindow(main)
        End Try
    End Sub

    <Fact>
    Public Sub RemoteScriptRunsThroughPsexecWithHostCredentialsAndScript()
        Dim root As String = NewSettingsRoot()
        PS.ScriptsRoot = root & "\jobs"
        PS.ScriptEngine = "psexec.exe"
        PS.WindowsUserName = "admin"
        PS.WindowsPassword = Encrypt("s3cret", "admin")
        ' The job saved as the script editor saves it.
        Using editor As New frmRemoteScript(False)
            editor.txtJobName.Text = "Hello"
            editor.txtScript.Text = "echo hi"
            editor.cmdSave.PerformClick()
        End Using
        Assert.True(File.Exists(root & "\jobs\Hello\script.xml"))
        Dim log As String = NewToolsLog(root)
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
        ' The sc.exe stand-in logs the host's Remote Registry start before the run; psexec's line is read.
        Dim line As String = String.Join(vbLf, LogText(log).Split({vbLf}, StringSplitOptions.None).Where(Function(l) Not l.StartsWith("sc.exe ")))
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
            Dim list As ListView = f.lstUsers
            Dim names As Func(Of String) = Function() String.Join(",", list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            Assert.Equal("al,bo,cy", names())
            ' The user opens the Users tab and clicks the Title header twice.
            f.TabControl1.SelectedTab = f.TabPage3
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
        ' View > Save Managed List Layout, then the next start of the main window.
        Dim root As String = Path.Combine(Path.GetTempPath(), "eldarix-" & Guid.NewGuid().ToString("N"))
        Dim config As String = Path.Combine(Application.StartupPath, "ListViewSettings.config")
        Dim main As frmMain = StartMainWindow(root)
        Try
            Dim list As ListView = main.lstClients
            For i As Integer = 0 To 2
                list.Columns(i).Width = {50, 80, 120}(i)
            Next
            list.Columns(2).DisplayIndex = 0
            File.Delete(config)
            main.SaveManagedListStateToolStripMenuItem.PerformClick()
            Assert.True(File.Exists(config))
        Finally
            CloseMainWindow(main)
        End Try
        main = StartMainWindow(root)
        Try
            Dim list As ListView = main.lstClients
            Assert.Equal({50, 80, 120}, list.Columns.Cast(Of ColumnHeader).Take(3).Select(Function(c) c.Width).ToArray())
            Assert.Equal(0, list.Columns(2).DisplayIndex)
        Finally
            CloseMainWindow(main)
            File.Delete(config)
        End Try
    End Sub

End Class
