Imports System.IO
Imports EldaRix
Imports Xunit

''' <summary>
''' Jobs of the main window that start a Windows program by name, each started as a user starts it;
''' the program's stand-in in stubs/bin (first on PATH, beside the program) logs its command line to
''' the tools log or does the work (xcopy, 7z), and that is read back. A service account is set, as
''' the computer menu asks for one.
''' </summary>
Public Class ToolTests
    Implements IDisposable

    Private ReadOnly Root As String
    Private ReadOnly ToolsLog As String
    Private ReadOnly Main As frmMain

    Public Sub New()
        Root = Path.Combine(Path.GetTempPath(), "eldarix-" & Guid.NewGuid().ToString("N"))
        ToolsLog = NewToolsLog(Root)
        Main = StartMainWindow(Root)
        PS.WindowsUserName = "admin"
        PS.WindowsPassword = Encrypt("s3cret", "admin")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseMainWindow(Main)
    End Sub

    ''' <summary>Until disposed: each file or folder dialog (Mono's DialogForm) gets Choice and its OK button.</summary>
    Private Shared Function Choose(ByVal Choice As String) As Timer
        Return Answer(Of Form)(Sub(f)
                                   If f.GetType().Name <> "DialogForm" Then Return
                                   Dim d As Object = f.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
                                   If TypeOf d Is FolderBrowserDialog Then
                                       CType(d, FolderBrowserDialog).SelectedPath = Choice
                                   Else
                                       f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Choice
                                   End If
                                   CType(f.AcceptButton, Button).PerformClick()
                               End Sub)
    End Function

    Private Function LogLines(ByVal Program As String) As String()
        Return LogText(ToolsLog).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(l) l.StartsWith(Program & " ")).OrderBy(Function(l) l).ToArray()
    End Function

    <Fact>
    Public Sub RebootWizardRestartsEachComputerThroughShutdown()
        ' With no computer chosen, the wizard says so and closes.
        Using AnswerMessageBoxes(Sub(m) m.Close())
            Main.Clients2_7.PerformClick()
            Assert.True(WaitFor(Function() Not Application.OpenForms.OfType(Of frmRebootWizard)().Any()))
        End Using
        ' Each computer is reached by its name, which is its address.
        SelectNewComputer(Main, "127.0.0.1", "127.0.0.2")
        For Each c As String In {"127.0.0.1", "127.0.0.2"}
            gComputer.UseIP(c, "Default Group") = False
        Next
        Main.Clients2_7.PerformClick()
        Dim w As frmRebootWizard = Application.OpenForms.OfType(Of frmRebootWizard)().Single()
        For i As Integer = 1 To 5
            w.Wizard1.PerformNextButtonClick()
        Next
        ' Normal mode on a computer without boot.ini deletes the bcdedit safe-boot setting, with the
        ' credentials entered here.
        PS.ScriptEngine = "psexec.exe"
        w.chkUseAlternate.Checked = True
        w.txtDomain.Text = "lab"
        w.txtWinUserName.Text = "admin"
        w.txtWinPassword.Text = "pw"
        ' With the cross-thread checks on, as under a debugger, the run still reaches each computer
        ' and the wizard closes when it is done.
        Dim checks As Boolean = Control.CheckForIllegalCrossThreadCalls
        Control.CheckForIllegalCrossThreadCalls = True
        Try
            w.Wizard1.PerformFinishButtonClick()
            Assert.True(WaitFor(Function() LogLines("shutdown").Length = 2))
            Assert.True(WaitFor(Function() w.IsDisposed))
        Finally
            Control.CheckForIllegalCrossThreadCalls = checks
        End Try
        Assert.Equal({"shutdown -t 2 -m \\127.0.0.1 -f -r", "shutdown -t 2 -m \\127.0.0.2 -f -r"}, LogLines("shutdown"))
        Assert.Equal({"psexec.exe \\127.0.0.1 -u lab\admin -p pw bcdedit /deletevalue safeboot", "psexec.exe \\127.0.0.2 -u lab\admin -p pw bcdedit /deletevalue safeboot"}, LogLines("psexec.exe"))
        Assert.True(Main.Visible)
    End Sub

    <Fact>
    Public Sub ServicesScheduledTasksAndEventViewerOpenOnTheComputer()
        SelectNewComputer(Main, "conhost")
        Main.Clients2_2.PerformClick()
        Main.Clients2_1.PerformClick()
        Main.mnuEventLog.PerformClick()
        Assert.True(WaitFor(Function() LogLines("mmc.exe").Length = 2 AndAlso LogLines("eventvwr.exe").Length = 1))
        ' Mono reads an unquoted \ in Process.Start's arguments as an escape: \taskschd.msc comes as taskschd.msc.
        Assert.Contains(LogLines("mmc.exe"), Function(l) l.EndsWith("services.msc /computer=127.0.0.1"))
        Assert.Contains(LogLines("mmc.exe"), Function(l) l.EndsWith("taskschd.msc /s /computer=127.0.0.1"))
        Assert.Equal("eventvwr.exe 127.0.0.1", LogLines("eventvwr.exe").Single())
    End Sub

    <Fact>
    Public Sub XMLExportEndsInExplorerAndTheProgramRuns()
        SelectNewComputer(Main, "exphost")
        Using Choose(Path.Combine(Root, "export.xml"))
            Main.ExportComputersToolStripMenuItem.PerformClick()
        End Using
        Assert.True(WaitFor(Function() LogLines("explorer.exe").Length = 1))
        ' Explorer opens the folder that the export was saved in.
        Assert.Equal("explorer.exe /e," & Root, LogLines("explorer.exe").Single())
        Assert.True(Main.Visible)
    End Sub

    <Fact>
    Public Sub DataFolderMovedInOptionsIsCopiedThere()
        Dim NewRoot As String = Root & "-moved"
        Directory.CreateDirectory(NewRoot)
        Dim Files As String() = Directory.GetFiles(Root, "*", SearchOption.AllDirectories).Select(Function(f) f.Substring(Root.Length + 1)).ToArray()
        ' The options window as the main window's Preferences item opens it, but on its own: the
        ' main window ends the process (End) once the data folder moved, for a restart.
        Dim o As New frmOptions
        o.Show()
        o.SettingsPane.SelectedPaneNode = o.SettingsPane.PaneNodes(0).PaneNodes(0)
        Using Choose(NewRoot)
            Using AnswerYes()
                o.cmdChangeRootPath.PerformClick()
            End Using
        End Using
        Assert.True(WaitFor(Function() Files.All(Function(f) File.Exists(Path.Combine(NewRoot, f)))))
        Assert.Contains(Path.Combine("data", "vncscan.mdb"), Files)
        Assert.Single(LogLines("xcopy.exe"))
    End Sub

    <Fact>
    Public Sub ScriptExportedAsZipComesBackOnImport()
        Main.Tools10_1.PerformClick()
        Dim list As frmEditScripts = Application.OpenForms.OfType(Of frmEditScripts)().Single()
        list.cmdAdd.PerformClick()
        Dim editor As frmRemoteScript = Application.OpenForms.OfType(Of frmRemoteScript)().Single()
        editor.txtJobName.Text = "Hello"
        editor.txtScript.Text = "echo hi"
        editor.cmdSaveClose.PerformClick()
        Dim Folder As String = Path.Combine(Root, "jobs", "Hello")
        Dim Saved As String() = Directory.GetFiles(Folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray()
        Dim Zip As String = Path.Combine(Root, "Hello.zip")
        list.lstScripts.Items(0).Selected = True
        ' Export before a push file is chosen does nothing. Here it is chosen beside the program,
        ' where utils\zip\7z.exe is.
        PS.PushPath = ""
        list.ExportScriptToolStripMenuItem.PerformClick()
        PS.PushPath = Application.StartupPath & "\vnc7.cmd"
        ' Cancel in the save dialog leaves the script as it was and makes no archive.
        Dim Xml As String = File.ReadAllText(Path.Combine(Folder, "script.xml"))
        Using Answer(Of Form)(Sub(f) If f.GetType().Name = "DialogForm" Then CType(f.CancelButton, Button).PerformClick())
            list.ExportScriptToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal(Xml, File.ReadAllText(Path.Combine(Folder, "script.xml")))
        Using Choose(Zip)
            list.ExportScriptToolStripMenuItem.PerformClick()
        End Using
        ' The stand-in logs 7-Zip's command once the archive is written.
        Assert.True(WaitFor(Function() LogLines("7z.exe").Length = 1))
        list.DeleteScriptToolStripMenuItem.PerformClick()
        Assert.False(Directory.Exists(Folder))
        Using Choose(Zip)
            list.ImportScriptToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal(Saved, Directory.GetFiles(Folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray())
        Assert.Equal("Hello", list.lstScripts.Items.Cast(Of ListViewItem).Single().Text)
    End Sub

    <Fact>
    Public Sub RenameRunsItsBatchOnTheComputerThroughPsexec()
        PS.ScriptEngine = "psexec.exe"
        SelectNewComputer(Main, "oldname")
        ' The batch goes to the host's admin share, which Mono maps to /127.0.0.1/c$ (made by root
        ' only); what the rename makes there is removed again.
        Dim made As Boolean = Not Directory.Exists("/127.0.0.1")
        Try
            Main.Clients2_8.PerformClick()
            Dim f As frmRenameComputer = Application.OpenForms.OfType(Of frmRenameComputer)().Single()
            f.txtnew.Text = "newname"
            Using AnswerMessageBoxes(Sub(m) m.Close())
                f.cmdRename.PerformClick()
            End Using
            Assert.Matches("^psexec\.exe \\\\127\.0\.0\.1 -u \S*admin -p s3cret c:\\temp\\rename\.cmd$", LogLines("psexec.exe").Single())
            ' The batch holds the login, so it is gone once the run is over.
            Assert.False(File.Exists("/127.0.0.1/c$/temp/rename.cmd"))
        Finally
            If made AndAlso Directory.Exists("/127.0.0.1") Then Directory.Delete("/127.0.0.1", True)
        End Try
    End Sub

    <Fact>
    Public Sub ContinuousPingIsStarted()
        SelectNewComputer(Main, "pinghost")
        Main.Clients13.PerformClick()
        Assert.True(WaitFor(Function() LogLines("ping").Length = 1))
        Assert.Equal("ping -t 127.0.0.1", LogLines("ping").Single())
    End Sub

End Class
