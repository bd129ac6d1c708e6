Imports System.IO
Imports EldaRix
Imports Xunit

''' <summary>
''' Issue 21: jobs of the Tools and computer menus driven through the running main window as a
''' user drives them (item clicked, window filled in, saved, opened again), then what the job
''' kept read back: the script editor, the passbook, the company editor, the diagnostics window.
''' </summary>
Public Class ToolsMenuTests
    Implements IDisposable

    Private ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "eldarix-tm-" & Guid.NewGuid().ToString("N"))
    Private Main As frmMain

    Public Sub New()
        NewToolsLog(Root)
        Main = StartMainWindow(Root)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            CloseMainWindow(Main)
            Directory.Delete(Root, True)
        Catch
        End Try
    End Sub


    <Fact>
    Public Sub ScriptNotesComeBackInTheEditorAndItsAttachedFileKeepsItsBytesWhenSavedAgain()
        Dim attached As String = Path.Combine(Root, "payload.txt")
        File.WriteAllText(attached, "payload")
        Main.Tools10_1.PerformClick()
        Dim scripts As frmEditScripts = Open(Of frmEditScripts)()
        scripts.cmdAdd.PerformClick()
        Dim editor As frmRemoteScript = Open(Of frmRemoteScript)()
        editor.txtJobName.Text = "Backup"
        editor.txtScript.Text = "echo hi"
        editor.txtNotes.Text = "Nightly backup"
        editor.lstFiles.Items.Add(attached) ' as Add File lists the chosen file
        editor.cmdSaveClose.PerformClick()

        Open(Of frmEditScripts)().lstScripts.Items(0).Selected = True
        scripts.EditScriptToolStripMenuItem.PerformClick()
        editor = Open(Of frmRemoteScript)()
        Assert.Equal("Nightly backup", editor.txtNotes.Text)
        editor.cmdSaveClose.PerformClick()
        Assert.Equal("payload", File.ReadAllText(Path.Combine(Root, "jobs", "Backup", "payload.txt")))
    End Sub

    <Fact>
    Public Sub DebugLoggingStaysOffAcrossAStart()
        Assert.False(Module1.ShouldDebug)
        Assert.False(Main.LoggingEnabledToolStripMenuItem.Checked)
    End Sub

    <Fact>
    Public Sub PassbookListsAVncAccountAddedThroughItsItemAndCloses()
        Main.Tools8.PerformClick()
        Dim book As frmAuth = Open(Of frmAuth)()
        Using t As Timer = Answer(Of frmNewRunAs)(Sub(f)
                                                       f.txtName.Text = "Office VNC"
                                                       f.txtPassword.Text = "secret"
                                                       f.txtPassword2.Text = "secret"
                                                       f.OK_Button.PerformClick()
                                                   End Sub)
            book.AddVNCAccountToolStripMenuItem.PerformClick()
        End Using
        Assert.Contains("Office VNC", book.cmbAccounts.Items.Cast(Of String))
        Assert.Contains("Office VNC", New clsPassBook().ListAccounts("VNC").Cast(Of String))
        book.CloseToolStripMenuItem.PerformClick()
        Assert.True(book.IsDisposed)
    End Sub

    <Fact>
    Public Sub CompanyCityComesBack()
        Main.Tools7.PerformClick()
        Dim companies As frmCompanyManager = Open(Of frmCompanyManager)()
        companies.cmdNewCompany.PerformClick()
        Dim info As frmCompanyInfo = Open(Of frmCompanyInfo)()
        info.txtCompanyName.Text = "Acme"
        info.txtCity.Text = "Springfield"
        info.cmdOK.PerformClick()
        Assert.Equal("Acme", companies.cmbCompany.Text)
        companies.cmdEditCompany.PerformClick()
        Assert.Equal("Springfield", Open(Of frmCompanyInfo)().txtCity.Text)
    End Sub

    <Fact>
    Public Sub DiagnosticsOnLoopbackShowTheComputerAndItsPingReply()
        SelectNewComputer(Main, "127.0.0.1")
        Main.Clients1_7.PerformClick()
        Dim diags As frmDiags = Open(Of frmDiags)()
        Assert.Equal("127.0.0.1 in the Default Group", diags.lblRunningOn.Text)
        diags.cmdControl.PerformClick()
        Assert.True(WaitFor(Function() diags.cmdControl.Text = "&Start"))
        Assert.Contains("127.0.0.1 replied to the PING", diags.txtOutput.Text)
        Assert.Equal("Idle...", diags.lblStatus.Text)
        diags.Button2.PerformClick()
        Assert.True(diags.IsDisposed)
    End Sub

    <Fact>
    Public Sub OptionsPasswordBoxHidesItsText()
        Main.Tools9.PerformClick()
        Assert.Equal("*"c, Open(Of frmOptions)().txtPassword.PasswordChar)
    End Sub

End Class
