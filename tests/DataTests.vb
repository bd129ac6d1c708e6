Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports EldaRix
Imports EldaRix.VNCScanSettings
Imports Xunit

''' <summary>
''' 004's settings and data layer, one test a job, through the program's own classes on a fresh
''' settings root and database (TestEnvironment).
''' </summary>
Public Class DataTests
    Implements IDisposable

    Private ReadOnly Root As String

    Public Sub New()
        Root = NewSettingsRoot()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Directory.Delete(Root, True)
        Catch
        End Try
    End Sub

    <Fact>
    Public Sub OptionsAreSavedAndReadBack()
        PS.VNCPath = "/opt/viewer/vncviewer.exe"
        PS.SMTPPort = "2525"
        PS.SortSpecial = True
        PS.Flush()

        Dim reread As New clsProgramSettings(Root & "\data\" & Environment.MachineName & "-" & Environment.UserName & "-settings.xml")
        Assert.Equal("/opt/viewer/vncviewer.exe", reread.VNCPath)
        Assert.Equal("2525", reread.SMTPPort)
        Assert.True(reread.SortSpecial)
    End Sub

    <Fact>
    Public Sub GroupIsAddedSetReadAndDeletedWithItsComputers()
        GroupSettings.AddGroup("Lab")
        Assert.True(GroupSettings.GroupExists("Lab"))
        GroupSettings.PortNum("Lab") = "5901"
        Assert.Equal("5901", GroupSettings.PortNum("Lab"))
        ' A value is stored as given, apostrophe and all.
        GroupSettings.WindowsUserName("Lab") = "o'brien"
        Assert.Equal("o'brien", GroupSettings.WindowsUserName("Lab"))
        ' A setting for a group that is not there yet adds the group, after another group's.
        GroupSettings.PortNum("Lab2") = "5902"
        Assert.Equal("5902", GroupSettings.PortNum("Lab2"))
        gComputer.AddNewComputer("PC-01", "Lab")

        GroupSettings.DeleteGroup("Lab", True)

        Assert.False(GroupSettings.GroupExists("Lab"))
        Assert.Empty(GroupSettings.GetComputerNames("Lab"))
    End Sub

    <Fact>
    Public Sub ComputerIsAddedSetFoundAndHidden()
        GroupSettings.AddGroup("Lab")
        gComputer.AddNewComputer("PC-07", "Lab", "127.0.0.1")
        gComputer.Comments("PC-07", "Lab") = "front desk"
        Assert.Equal("front desk", gComputer.Comments("PC-07", "Lab"))

        Dim found = GroupSettings.SearchForComputers("front desk").Single()
        Assert.Equal("PC-07", found.HostName)
        Assert.Equal("Lab", found.ScanName)
        Assert.Equal("front desk", found.Comment)

        gComputer.HideComputer("PC-07", "Lab") = True
        Assert.True(gComputer.HideComputer("PC-07", "Lab"))
    End Sub

    <Fact>
    Public Sub GroupsAreListedInRankOrder()
        For Each g As String In {"Alpha", "Beta", "Gamma"}
            GroupSettings.AddGroup(g)
        Next
        GroupSettings.Ranking("Alpha") = "12"
        GroupSettings.Ranking("Beta") = "3"
        GroupSettings.Ranking("Gamma") = "7"
        PS.SortSpecial = True

        Dim groups(,) As String = PS.GetGroups()

        Assert.Equal({"Beta", "Gamma", "Alpha"}, {groups(0, 0), groups(1, 0), groups(2, 0)})
    End Sub

    <Fact>
    Public Sub MaintenanceEntryIsAddedEditedAndDeleted()
        Dim log = MaintLog
        Dim entry As New clsMaintLog.MaintLog With {.MaintDate = Now.ToString, .Subject = "Disk", .Data = "replaced", .User = "admin", .ComputerName = "PC-01", .Group = "Lab"}
        log.AddLog(entry)
        entry = log.GetLogs("PC-01", "Lab").Single()
        Assert.Equal("Disk", entry.Subject)

        entry.Subject = "Disk and fan"
        log.ModifyLog(entry)
        Assert.Equal("Disk and fan", log.GetLog(entry.ID).Subject)

        log.DeleteLog(entry.ID)
        Assert.Empty(log.GetLogs("PC-01", "Lab"))
    End Sub

    <Fact>
    Public Sub ConnectionIsLoggedAndItsDisconnectTimeSet()
        Dim cLog As New clsConnectionLogs
        Dim started As String = Now.AddMinutes(-5).ToString
        cLog.ConnectAction("PC-01", "Lab", started, "Connecting to VNC", 0)
        Assert.Equal(1, cLog.GetLogs("PC-01", "Lab").Single().DisconnectTime.Year)
        ' The type (1 for RDP) comes back: the computer properties show it as the entry's icon.
        cLog.ConnectAction("PC-02", "Lab", started, "Connecting to RDP", 1)
        Assert.Equal(1, cLog.GetLogs("PC-02", "Lab").Single().ConnectType)

        cLog.DisconnectAction("PC-01", "Lab", started)

        Dim entry = cLog.GetLogs("PC-01", "Lab").Single()
        Assert.True(entry.DisconnectTime >= entry.ConnectTime.AddMinutes(4))
        Assert.Equal("Connecting to VNC", entry.Message)
    End Sub

    <Fact>
    Public Sub PassbookAccountIsAddedListedAndDeleted()
        Dim book As New clsPassBook
        book.AddAccount("Lab admin", "administrator", "secret", "SMB")
        Assert.Contains("Lab admin", book.ListAccounts("SMB").Cast(Of Object).Select(Function(o) o.ToString))
        Assert.Equal("administrator", book.UserName("Lab admin"))

        book.DeleteAccount("Lab admin")

        Assert.DoesNotContain("Lab admin", book.ListAccounts("ALL").Cast(Of Object).Select(Function(o) o.ToString))
    End Sub

    <Fact>
    Public Sub BadStatementArrivesAsOleDbException()
        Dim ex As Exception = Record.Exception(Function() PS.GetGroupNamesSQL("SELECT * FROM tblNoSuchTable", False))
        Assert.NotNull(ex)
        Assert.Equal("System.Data.OleDb.OleDbException", ex.GetType().FullName)
        Assert.Contains("tblNoSuchTable", ex.Message)
    End Sub

    <Fact>
    Public Sub AlertMailReachesSmtpListener()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim mail As New Text.StringBuilder
        Dim server = Threading.Tasks.Task.Run(Sub() ServeOneMail(listener, mail))
        Try
            PS.SMTPServer = "127.0.0.1"
            PS.SMTPPort = CType(listener.LocalEndpoint, IPEndPoint).Port.ToString
            PS.FromAddress = "monitor@example.com"

            ' As the background scan calls it when a computer comes up.
            Dim result = SendEmail("PC-01", True, True, False, "Online", "", "", PS.SMTPSSL, PS.SMTPPort, False, False, False, "")

            Assert.Equal("", result)
            Assert.True(server.Wait(10000))
            Assert.Contains("RCPT TO:<monitor@example.com>", mail.ToString)
            Assert.Contains("Subject: Online: PC-01", mail.ToString)
            Assert.Contains("Computer: PC-01", mail.ToString)
        Finally
            listener.Stop()
        End Try
    End Sub

End Class
