' Sets up the form's working environment and keeps its data folder tidy. The constructor shows a
' wait form and resolves a settings root folder, trying in turn the folder read from the registry,
' a preset SettingsRoot, or a fixed subfolder of My Documents. It then creates the data, jobs and
' profiles subfolders, loads the per-machine, per-user program settings and opens a daily log.
' Next it builds the controls and seeds the database on a new install, leaving the window hidden
' and minimized. BackupDatabase, run on a timer, reads the SettingsRoot and LiveLog that the
' constructor sets, makes a dated database copy and prunes old .mdb and .log files.
Imports System.IO
Imports System.Management
Imports System.ComponentModel
Imports System.Timers
Imports System.Object
Imports System.Data.DataTable
Imports System.Threading
Imports Selrolio.Networking
Imports System.Xml
Imports System.Web
Imports DevComponents.DotNetBar.Controls
Imports valdeRa.appService
Imports DevComponents.AdvTree
Imports selrolio.SelectAdContainerDialog
Imports System.Reflection.Assembly
Imports EldaRix.VNCScanSettings
Imports Microsoft.Win32.Registry

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Dim UpdateURL As String = ""
    Private WithEvents tmScan As New System.Timers.Timer
    Private WithEvents tmReg As New System.Timers.Timer
    Private WithEvents SearchResultsForm As New frmSearchResults
    Private WithEvents thServiceAccount As New System.Timers.Timer(2000)
    Private ShouldRefresh As Boolean = False
    Private WithEvents UpdateChecker As New System.Timers.Timer(240000) 'check for updates every 4 minutes
    Private SelectedClientChanged As Boolean = False
    Private Importer As New EldaRix.MasterBrowseList
    Dim LargeImageList As New ImageList
    Dim SmallImagelist As New ImageList
    Dim MyResources As New System.ComponentModel.ComponentResourceManager(GetType(frmMain))

    Private hndl As New System.EventHandler(AddressOf Me.CustomCommands)
    Private FirstRun As Boolean = False

    Private WithEvents TabChooser As dlgTabChooser

    Private NotifiedOfUpdates As Boolean = False

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    End Sub

    Public Sub New()
        MyBase.New()
        ' The wait form goes up before any settings or folder work, so it stays visible through
        ' the slow steps below.
        StatusForm = New PleaseWait
        StatusForm.Show()
        StillLoading = True
        Impersonate.i2 = Decrypt("ENCRYPTED_VALUE_PLACEHOLDER", "DECRYPTION_KEY_PLACEHOLDER")
        PureComponents.ActionSet.Licensing.RunTimeLicenseKey = "ACTIONSET_LICENSE_KEY_PLACEHOLDER"
        PureComponents.EntrySet.Licensing.RunTimeLicenseKey = "ENTRYSET_LICENSE_KEY_PLACEHOLDER"
        ' This first check looks beside the executable, and the later check in the data folder
        ' overwrites it, so this file only affects logging up to that point.
        ShouldDebug = (System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\debug.true"))
        UpgradesTill = New Date
        BuildDate = New Date(2016, 12, 28)
        DW("Starting up")
        SetupZips()

        Dim myDocsDir As New DirectoryInfo(System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments))

        DW("SettingsRoot= " & SettingsRoot)
        ' The registry folder wins only if it already exists; otherwise a preset SettingsRoot is
        ' created, or failing that a subfolder of My Documents.
        Dim SettingsRootFromRegHKCU As String = InitialSettingsRoot()

        DW("Initial Docs Path from Registry =" & SettingsRootFromRegHKCU)
        If System.IO.Directory.Exists(SettingsRootFromRegHKCU) Then
            SettingsRoot = SettingsRootFromRegHKCU
        Else
            Try
                If SettingsRoot <> "" Then
                    System.IO.Directory.CreateDirectory(SettingsRoot)
                Else
                    SettingsRoot = myDocsDir.FullName & "\" & "VENM"
                    If Not System.IO.Directory.Exists(SettingsRoot) Then
                        System.IO.Directory.CreateDirectory(SettingsRoot)
                    End If
                End If

            Catch ex As Exception
                DW("Failed on creating the root settings: " & ex.ToString)
                ' The failure is reported but startup goes on, so the later folder and settings
                ' steps run against that same path.
                MsgBox("Failed on creating the root settings: " & ex.ToString & vbCrLf & "Folder: " & SettingsRoot, MsgBoxStyle.Critical)
            End Try
        End If
        DW("Final SettingsRoot = " & SettingsRoot)
        ' Each subfolder has its own Try, so one failed creation does not stop the other two.
        Try
            If Not System.IO.Directory.Exists(SettingsRoot & "\data") Then
                DW("Creating " & SettingsRoot & "\data")
                Try
                    System.IO.Directory.CreateDirectory(SettingsRoot & "\data")
                Catch ex As Exception
                End Try

            End If
            If Not System.IO.Directory.Exists(SettingsRoot & "\jobs") Then
                DW("Creating " & SettingsRoot & "\jobs")
                Try
                    System.IO.Directory.CreateDirectory(SettingsRoot & "\jobs")
                Catch ex As Exception
                End Try

            End If
            If Not System.IO.Directory.Exists(SettingsRoot & "\profiles") Then
                DW("Creating " & SettingsRoot & "\profiles")
                Try
                    System.IO.Directory.CreateDirectory(SettingsRoot & "\profiles")
                Catch ex As Exception
                End Try

            End If
        Catch ex As Exception
        End Try
        ShouldDebug = (System.IO.File.Exists(SettingsRoot & "\data\debug.true"))
        ' For machine PC1 and user bob this gives SettingsRoot\data\PC1-bob-settings.xml, so
        ' several machine and user pairs can share one root without overwriting each other's
        ' settings.
        Me.DefaultSettingsPath = SettingsRoot & "\data\" & System.Environment.MachineName.ToString & "-" & _
                System.Environment.UserName.ToString & "-settings.xml"

        DW("Starting Program..")

        SetRegistryPermissions()

        DW("Creating PS and GroupSettings")
        Try
            ' Without settings the program cannot go on, so End stops the whole process after the
            ' message.
            PS = New EldaRix.VNCScanSettings.clsProgramSettings(Me.DefaultSettingsPath)
            DW("Settings Path  " & Me.DefaultSettingsPath)
        Catch ex As Exception
            DW("Error - Setting PS: " & ex.ToString)
            MsgBox("Error - Setting PS: " & ex.ToString, MsgBoxStyle.Critical)
            End
        End Try
        ' These paths are set after loading, so they always follow the SettingsRoot resolved
        ' above.
        PS.SettingsRoot = SettingsRoot
        PS.databasepath = SettingsRoot & "\data\vncscan.mdb"
        PS.DataPath = SettingsRoot & "\data"
        PS.GroupsPath = SettingsRoot & "\data"
        ScriptsRoot = SettingsRoot & "\jobs"
        PS.ProfilePath = SettingsRoot & "\Profiles"

        Try
            ' If the data folder is missing, the log falls back to the folder holding the
            ' executable.
            If IO.Directory.Exists(SettingsRoot & "\data\") Then
                fPath = SettingsRoot & "\data\"
            Else
                fPath = System.Windows.Forms.Application.StartupPath & "\"
            End If
            ' Each day gets a new log file, and month and day are not zero-padded. Only
            ' FileLoadException is caught, so any other error here leaves the constructor.
            Me.LiveLog = New clsLog(fPath & "running_" & System.Environment.MachineName.ToString & "." & Now.Year & "." & Now.Month & "." & Now.Day & ".log")
        Catch ex As System.IO.FileLoadException
            DW(ex.ToString)
        End Try
        ini.rad = ini.d1
        LiveLog.WriteEntry("Using settings from " & DefaultSettingsPath)
        DW("Time to init..")
        InitializeComponent()
        Me.Visible = False
        DW("initdone")
        ValidateCopy()

        ' On a new install the bundled .bak copy next to the executable is copied in. Overwrite is
        ' False, and a copy error is not caught here.
        If Not File.Exists(SettingsRoot & "\data\vncscan.mdb") Then
            LiveLog.WriteEntry("This is a new install of VENM.  Welcome!")
            File.Copy(System.Windows.Forms.Application.StartupPath & "\vncscan.mdb.bak", SettingsRoot & "\data\vncscan.mdb", False)
        End If
        ' The connection list starts empty on every launch.
        ActiveConnections = New LinkedList(Of LiveConnectionType)
        Me.Visible = False
        Me.WindowState = FormWindowState.Minimized


    End Sub
    ''' <summary>
    ''' Runs on each BackupTimer tick. The file name holds the date and an existing file is skipped,
    ''' so at most one copy is made per calendar day however often the timer fires.
    ''' </summary>
    Private Sub BackupDatabase() Handles BackupTimer.Elapsed
        Dim backupFilename As String = SettingsRoot & "\data\vncscan." & (Now.Year.ToString & "." & Now.Month.ToString & "." & Now.Day.ToString & ".mdb")

        If File.Exists(SettingsRoot & "\data\vncscan.mdb") AndAlso Not File.Exists(backupFilename) Then
            Try
                File.Copy(SettingsRoot & "\data\vncscan.mdb", backupFilename, False)
            Catch ex As Exception
                LiveLog.WriteEntry("Failed to back up the database to " & backupFilename & ": " & ex.ToString)
            End Try
        End If
        Try
            Dim di As New IO.DirectoryInfo(SettingsRoot & "\data")
            For Each oldFile As System.IO.FileInfo In di.GetFiles("*.mdb")
                ' The live database is spared by a case-insensitive name match. Days > 5 needs six
                ' whole days since the last write, so a file 5 days and 23 hours old stays.
                If Not String.Equals(oldFile.Name, "vncscan.mdb", StringComparison.OrdinalIgnoreCase) AndAlso Now.Subtract(oldFile.LastWriteTime).Days > 5 Then
                    Try
                        ' Each delete has its own Try, so one locked file does not stop the rest
                        ' of the loop.
                        IO.File.Delete(SettingsRoot & "\data\" & oldFile.Name)
                    Catch ex As Exception
                        DW(ex.ToString)
                    End Try
                End If
            Next
        Catch ex As Exception
        End Try
        Try
            Dim di As New IO.DirectoryInfo(SettingsRoot & "\data")
            ' Any .log older than the same six-day limit goes, including running logs from earlier
            ' days.
            For Each oldFile As System.IO.FileInfo In di.GetFiles("*.log")
                If Now.Subtract(oldFile.LastWriteTime).Days > 5 Then
                    Try
                        IO.File.Delete(SettingsRoot & "\data\" & oldFile.Name)
                    Catch ex As Exception
                        DW(ex.ToString)
                    End Try
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
End Class
