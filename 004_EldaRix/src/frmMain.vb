' Holds the per-window state of frmMain, a Windows Forms window, as private fields, together with
' WithEvents references to its menus, toolbar, status bar, timer, tray icon, image lists and a
' BackgroundWorker. Because the class is Partial, other declarations of frmMain can complete it
' with the code that builds these controls and the methods that read and change these fields. None
' of the fields shown has an initializer, so each starts at its type's default. That is False for
' the Boolean flags, 0 for NavigatorWidth, and Nothing for every string, array, list, thread and
' control until something assigns it.
Imports Microsoft.Win32
Imports System.ServiceProcess
Imports System.Threading
Imports System.Data.OleDb
Imports System.DirectoryServices
Imports System.Web
Imports System.Windows.Forms
Imports System.Web.HttpUtility
Imports System.IO.Compression
Imports EldaRix.ComputerObjects
Imports System.IO
Imports System.Net.Dns
Imports System.Management.ManagementClass
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Security.Cryptography.AesCryptoServiceProvider
Imports EldaRix.clsSimpleAES

Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts as Nothing, so any member access on it before an instance is assigned throws a
    ''' NullReferenceException.
    ''' </summary>
    Private cLog As clsConnectionLogs



    ''' <summary>
    ''' A LinkedList keeps items in insertion order and can drop a known node without shifting the
    ''' others. It is Nothing until a list is created and assigned, so adding to it before then
    ''' throws.
    ''' </summary>
    Private ActiveConnections As LinkedList(Of LiveConnectionType)

    Private ClickedNode As String

    Private fPath As String

    Private StillLoading As Boolean
    ''' <summary>
    ''' Defaults to 0, so any layout computed from it before it is first set uses a zero width.
    ''' </summary>
    Private NavigatorWidth As Integer
    Private EnumeratingDomain As String




    Private AllSetUp As Boolean
    Private SelectedDomain As String


    Private done As Boolean
    ''' <summary>
    ''' An array field holds Nothing until assigned, not an empty array. Reading Length or running
    ''' For Each over it before the first assignment throws, so code that may run first has to test
    ''' it for Nothing.
    ''' </summary>
    Private computers() As MasterBrowseList.MACHINE
    ''' <summary>
    ''' Follows the same rule as computers: it is Nothing, not zero-length, until an array is
    ''' assigned.
    ''' </summary>
    Private domains() As String


    Private CaughtEnding As String

    Private RebootComputer As String

    Private tmpPath As String

    Private CL As String ' Current Language
    ''' <summary>
    ''' A ListViewItem can belong to only one ListView at a time. Adding the same item to a second
    ''' list without first removing or cloning it throws an ArgumentException.
    ''' </summary>
    Private m_tnSource As ListViewItem
    ''' <summary>
    ''' Both Thread fields start as Nothing. A Thread object can be started only once, so each new
    ''' run needs a new Thread assigned here, and calling Start again on a finished one throws a
    ''' ThreadStateException.
    ''' </summary>
    Private NoBackgroundScanThread As System.Threading.Thread
    Private SThread1 As Thread
    Private MyDataPath As String 'String to represent the current users data folder.
    Private StopBG As Boolean
    Private IsbgScanning As Boolean

    Private CurrentSort As String
    Private LastTabs As clsOpenTabs
    Private DefaultSettingsPath As String



    Private BetaVersion As String
    ''' <summary>
    ''' Declaring these controls WithEvents lets methods with a Handles clause receive their events.
    ''' Assigning a different object to one of these fields moves those handlers from the old object
    ''' to the new one, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents Groups7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Groups8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Groups11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Groups10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClientsMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Clients1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients1_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients1_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients1_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients1_3_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients1_3_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients3_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients3_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients3_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients3_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Clients3_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Clients3_6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients3_7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients1_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients1_6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients1_7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients1_8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients2_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients2_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients2_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients2_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients2_6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients2_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients2_7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Clients8_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Clients11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Clients13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients1_9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients3_8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabsMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Tabs1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tabs2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tabs3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tabs4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tools5 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Help1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tbPreferences As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A BackgroundWorker raises DoWork on a thread-pool thread, so that handler must not touch
    ''' controls directly. ProgressChanged and RunWorkerCompleted come back on the thread that
    ''' called RunWorkerAsync when that is the UI thread. Calling RunWorkerAsync again while IsBusy
    ''' is True throws an InvalidOperationException.
    ''' </summary>
    Friend WithEvents StartupThread As System.ComponentModel.BackgroundWorker
    Friend WithEvents Network3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DomainsMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Domain1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBlankClients As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Blank1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Domain2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Domain3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainBrowser As SimpleBrowser.SelrolioBrowser
    Friend WithEvents Clients2_8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools10_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools10_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clients14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Groups12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComputerAutoRunsEditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Groups13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Groups13_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Groups5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Groups1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdMinimizeToTray As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveManagedListStateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdUpdate As System.Windows.Forms.ToolStripButton

    Friend WithEvents LogPanel As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents txtLog As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Friend WithEvents HideComputers0ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ShowHiddenDevicesToolStripMenuItem As ToolStripMenuItem

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' StatusBar and StatusBarPanel are the older Windows Forms status controls. Panels such as sp1
    ''' and sp4 are drawn only while the bar's ShowPanels property is True; otherwise the bar shows
    ''' just its Text.
    ''' </summary>
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents sp1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sp4 As System.Windows.Forms.StatusBarPanel
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread through the message loop. Its handler can
    ''' update controls directly, but the window stays unresponsive while the handler runs, and no
    ''' ticks arrive while Enabled is False.
    ''' </summary>
    Friend WithEvents tmrClock As System.Windows.Forms.Timer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A NotifyIcon appears in the notification area only while Visible is True and an Icon is set.
    ''' If it is left visible when the process exits, the icon can stay drawn until the pointer
    ''' passes over it.
    ''' </summary>
    Friend WithEvents TrayIcon As System.Windows.Forms.NotifyIcon
    ''' <summary>
    ''' MenuItem objects such as Task1 through Task4 belong to ContextMenu or MainMenu menus. They
    ''' cannot be placed in the ContextMenuStrip menus declared above, which take ToolStripItem
    ''' objects instead.
    ''' </summary>
    Friend WithEvents TrayMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents Task1 As System.Windows.Forms.MenuItem
    Friend WithEvents TreeClientsImageList As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents Task4 As System.Windows.Forms.MenuItem
    Friend WithEvents Task2 As System.Windows.Forms.MenuItem
    Friend WithEvents Task3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Images in an ImageList are picked by index or key, and every image in one list is scaled to
    ''' that list's single ImageSize. For example, a 48×48 bitmap added to a 16×16 list is shown at
    ''' 16×16.
    ''' </summary>
    Friend WithEvents BackupLarge As System.Windows.Forms.ImageList
    Friend WithEvents BackupSmall As System.Windows.Forms.ImageList

End Class
