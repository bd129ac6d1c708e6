Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Private WithEvents rExec As remoteExec
    Friend WithEvents GroupsTree As System.Windows.Forms.TreeView
    Friend WithEvents GroupsImages As System.Windows.Forms.ImageList
    Friend WithEvents NetworkMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Network1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Network2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents File0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents File3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents View0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Help0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents File2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents View1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents View2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents View3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents View4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools1_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools1_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools1_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools1_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Help3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Help4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Help5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Help2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Help6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents View5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents View6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupsMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Groups2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Groups3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Groups4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Groups4_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Groups4_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Groups4_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Groups6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Managed Groups")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("My Network Places")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Groups7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Groups8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Groups11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Groups10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClientsMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Clients1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients1_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients1_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients1_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients1_3_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients1_3_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients3_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients3_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients3_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients3_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Clients3_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Clients3_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients3_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients1_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients1_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients1_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients1_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients2_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients2_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients2_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients2_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients2_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients2_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients2_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.Clients8_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.IToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.Clients11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.Clients13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients1_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients3_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabsMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Tabs1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tabs2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tabs3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tabs4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tools5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator()
        Me.Help1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tbPreferences = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.StartupThread = New System.ComponentModel.BackgroundWorker()
        Me.Network3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DomainsMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Domain1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBlankClients = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Blank1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Domain2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Domain3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainBrowser = New SimpleBrowser.SelrolioBrowser()
        Me.Clients2_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tools10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tools10_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tools10_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tools11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Groups12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComputerAutoRunsEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Groups13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Groups13_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Groups5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Groups1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdMinimizeToTray = New System.Windows.Forms.ToolStripButton()
        Me.SaveManagedListStateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdUpdate = New System.Windows.Forms.ToolStripButton()
        Me.LogPanel = New DevComponents.DotNetBar.ExpandablePanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtLog = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.HideComputers0ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowHiddenDevicesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBar = New System.Windows.Forms.StatusBar()
        Me.sp1 = New System.Windows.Forms.StatusBarPanel()
        Me.sp4 = New System.Windows.Forms.StatusBarPanel()
        Me.tmrClock = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.txtServer = New System.Windows.Forms.TextBox()
        Me.TrayIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TrayMenu = New System.Windows.Forms.ContextMenu()
        Me.Task1 = New System.Windows.Forms.MenuItem()
        Me.TreeClientsImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuItem18 = New System.Windows.Forms.MenuItem()
        Me.Task4 = New System.Windows.Forms.MenuItem()
        Me.Task2 = New System.Windows.Forms.MenuItem()
        Me.Task3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem21 = New System.Windows.Forms.MenuItem()
        Me.BackupLarge = New System.Windows.Forms.ImageList(Me.components)
        Me.BackupSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupsTree = New System.Windows.Forms.TreeView()
        Me.GroupsImages = New System.Windows.Forms.ImageList(Me.components)
        Me.NetworkMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Network1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Network2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.File0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.File3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.View0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Help0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.File2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.View1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.View2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.View3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.View4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tools0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tools1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tools1_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tools1_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tools1_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tools1_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tools2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tools6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tools7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tools8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tools9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Help3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Help4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Help5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Help2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Help6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.View5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.View6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupsMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Groups2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Groups3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Groups4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Groups4_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Groups4_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Groups4_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Groups6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.QuickMassChangesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetComputerCommentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThumbnailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToANewTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExistingTab = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabImages = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripSeparator()
        Me.TransparencyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Level1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Level2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Level3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Level4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.txtSearch = New NCI.Windows.Controls.PromptedTextBox()
        Me.cmdSearch2 = New System.Windows.Forms.Button()
        Me.Clients9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNetworkPlaces = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DiscoverNetworksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmbTrueFalse = New System.Windows.Forms.ComboBox()
        Me.txtEdit = New System.Windows.Forms.TextBox()
        Me.SP5 = New System.Windows.Forms.StatusBarPanel()
        Me.mnuAddComputer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExecuteCommandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TroubleshootingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearVNCPasswordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearWindowsPasswordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoggingEnabledToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewDebugLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnVNC = New System.Windows.Forms.ToolStripButton()
        Me.btnRDP = New System.Windows.Forms.ToolStripButton()
        Me.PingComputerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SSHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SP6 = New System.Windows.Forms.StatusBarPanel()
        Me.VNCDeploymentToolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolBox = New PureComponents.ActionSet.Navigators.OutlookNavigator()
        Me.OL_ManagedGroups = New PureComponents.ActionSet.Navigators.Items.NavigatorControlGroup()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.NavigatorControlGroup1 = New PureComponents.ActionSet.Navigators.Items.NavigatorControlGroup()
        Me.NavigatorControlGroup2 = New PureComponents.ActionSet.Navigators.Items.NavigatorControlGroup()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnNewGroup = New System.Windows.Forms.ToolStripButton()
        Me.btnNewNetworkPlace = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.SpeedTestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TS_SendWakeOnLAN = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateVNCDesktopShortcutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WaitPanel = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SetPasswordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CaptureScreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.NavigatorMenuItem1 = New PureComponents.ActionSet.Navigators.Items.NavigatorMenuItem()
        Me.NavigatorMenuSection1 = New PureComponents.ActionSet.Navigators.Items.NavigatorMenuSection()
        Me.NavigatorMenuItem2 = New PureComponents.ActionSet.Navigators.Items.NavigatorMenuItem()
        Me.VNCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RDPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SSHToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NavigatorMenuItem3 = New PureComponents.ActionSet.Navigators.Items.NavigatorMenuItem()
        Me.NavigatorsThemeController1 = New PureComponents.ActionSet.Navigators.NavigatorsThemeController()
        Me.ExportComputersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FromGroupsxmlFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportOldCoonectionLogsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NavigatorGroupItemContainer7 = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupItemContainer()
        Me.NavigatorGroupItemContainerPanel7 = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupItemContainerPanel()
        Me.DefaultConnectActiomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbRefreshGroups = New System.Windows.Forms.ToolStripButton()
        Me.QuickMaintenanceLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshComputerDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateMACAddressesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RescanSelectedComputerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clients7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshCommentFromADToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUseActiveDirectory = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActiveDirectoryPickerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualEntryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActiveDirectoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NavigatorMenuItem4 = New PureComponents.ActionSet.Navigators.Items.NavigatorMenuItem()
        Me.NavigatorMenuItem5 = New PureComponents.ActionSet.Navigators.Items.NavigatorMenuItem()
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.ColumnHeader15 = New DevComponents.AdvTree.ColumnHeader()
        Me.ColumnHeader16 = New DevComponents.AdvTree.ColumnHeader()
        Me.OutlookNavigator1 = New PureComponents.ActionSet.Navigators.OutlookNavigator()
        Me.ngCommonTasks = New PureComponents.ActionSet.Navigators.Items.NavigatorControlGroup()
        Me.tbGeneralTasks = New DevComponents.DotNetBar.ExpandablePanel()
        Me.tbDeploymentTasks = New DevComponents.DotNetBar.ExpandablePanel()
        Me.tbRemoteManagement = New DevComponents.DotNetBar.ExpandablePanel()
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.imgPanel = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdNewManagedGroup = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdNewComputer1 = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdNewComputer2 = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdScanGroup = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdSnapImage = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdPingComputer = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemPanel2 = New DevComponents.DotNetBar.ItemPanel()
        Me.cmdConnectVNC = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdConnectRDP = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdMMC = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdReboot = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdConnectSSH = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdEditStartupItemps = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdStartupItems = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdDefaultConnect = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdUpdateDNS = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemPanel3 = New DevComponents.DotNetBar.ItemPanel()
        Me.cmdDeployEditor = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdDeployVNC = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdRemoveVNC = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdEnableRDP = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdEditScripts = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdEditCustomCommands = New DevComponents.DotNetBar.ButtonItem()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ExpandablePanel3 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.cmdExecute = New DevComponents.DotNetBar.ButtonX()
        Me.cmbScripts = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ExpandablePanel1 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.cmdExecuteCommand = New DevComponents.DotNetBar.ButtonX()
        Me.cmbCommands = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmdRemoteCommandPrompt = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdPutty = New System.Windows.Forms.ToolStripButton()
        Me.ContainerPanel1 = New PureComponents.EntrySet.Controls.ContainerPanel()
        Me.lstClients = New ListViewEx.ListViewEx()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.miniToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.AddManuallyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActiveDirectoryPickerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActiveDirectorySearrchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdVNC = New System.Windows.Forms.ToolStripButton()
        Me.cmdRDP = New System.Windows.Forms.ToolStripButton()
        Me.cmdSSH = New System.Windows.Forms.ToolStripButton()
        Me.cmdTelnet = New System.Windows.Forms.ToolStripButton()
        Me.cmdSnapshot = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.GetVerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IPNetworkScanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdRescanGroup = New System.Windows.Forms.ToolStripButton()
        Me.cmdPowerShell = New System.Windows.Forms.ToolStripButton()
        Me.cmdExport = New System.Windows.Forms.ToolStripButton()
        Me.EditHostsFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EncryptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCmd = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtFilter = New NCI.Windows.Controls.PromptedTextBox()
        Me.cmdClearFilter = New DevComponents.DotNetBar.ButtonX()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.spacerPanel = New System.Windows.Forms.Panel()
        Me.cmdBrowser80 = New System.Windows.Forms.ToolStripButton()
        Me.cmdBrowserSSL = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEventLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightTab = New DevComponents.DotNetBar.TabControl()
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel()
        Me.ManagedListTab = New DevComponents.DotNetBar.TabItem()
        Me.cmdEcentViewer = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.LogPanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.WaitPanel.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.ToolBox.SuspendLayout()
        Me.OL_ManagedGroups.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.RightTab.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        Me.ContainerPanel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.OutlookNavigator1.SuspendLayout()
        Me.ngCommonTasks.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.tbGeneralTasks.SuspendLayout()
        Me.tbRemoteManagement.SuspendLayout()
        Me.tbDeploymentTasks.SuspendLayout()
        Me.ExpandablePanel3.SuspendLayout()
        Me.ExpandablePanel1.SuspendLayout()
        Me.ClientsMenu.SuspendLayout()
        Me.GroupsMenuStrip.SuspendLayout()
        Me.NetworkMenuStrip.SuspendLayout()
        Me.mnuNetworkPlaces.SuspendLayout()
        Me.DomainsMenuStrip.SuspendLayout()
        Me.mnuBlankClients.SuspendLayout()
        Me.TabsMenuStrip.SuspendLayout()
        CType(Me.sp1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sp4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SP5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SP6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.File0, Me.View0, Me.Tools0, Me.Help0})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1024, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'File0
        '
        Me.File0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.File2, Me.ToolStripMenuItem13, Me.File3})
        Me.File0.Name = "File0"
        Me.File0.Size = New System.Drawing.Size(45, 20)
        Me.File0.Text = "&File"
        '
        'File2
        '
        Me.File2.Name = "File2"
        Me.File2.Size = New System.Drawing.Size(207, 22)
        Me.File2.Text = "&New Managed Group..."
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(204, 6)
        '
        'File3
        '
        Me.File3.Name = "File3"
        Me.File3.Size = New System.Drawing.Size(207, 22)
        Me.File3.Text = "E&xit"
        '
        'View0
        '
        Me.View0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.View1, Me.View2, Me.View3, Me.View4, Me.ToolStripMenuItem1, Me.View5, Me.View6, Me.ToolStripMenuItem19, Me.ShowHiddenDevicesToolStripMenuItem, Me.SaveManagedListStateToolStripMenuItem, Me.ToolStripMenuItem23, Me.TransparencyToolStripMenuItem})
        Me.View0.Name = "View0"
        Me.View0.Size = New System.Drawing.Size(45, 20)
        Me.View0.Text = "&View"
        '
        'View1
        '
        Me.View1.Name = "View1"
        Me.View1.Size = New System.Drawing.Size(228, 22)
        Me.View1.Text = "Large Icons"
        '
        'View2
        '
        Me.View2.Name = "View2"
        Me.View2.Size = New System.Drawing.Size(228, 22)
        Me.View2.Text = "Small Icons"
        '
        'View3
        '
        Me.View3.Name = "View3"
        Me.View3.Size = New System.Drawing.Size(228, 22)
        Me.View3.Text = "List"
        '
        'View4
        '
        Me.View4.Checked = True
        Me.View4.Name = "View4"
        Me.View4.Size = New System.Drawing.Size(228, 22)
        Me.View4.Text = "Details"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(225, 6)
        '
        'View5
        '
        Me.View5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu11, Me.mnu12, Me.mnu13, Me.mnu14})
        Me.View5.Name = "View5"
        Me.View5.Size = New System.Drawing.Size(228, 22)
        Me.View5.Text = "VNC Viewer Scale"
        '
        'mnu11
        '
        Me.mnu11.CheckOnClick = True
        Me.mnu11.Name = "mnu11"
        Me.mnu11.Size = New System.Drawing.Size(165, 22)
        Me.mnu11.Text = "1:1 (Full Size)"
        '
        'mnu12
        '
        Me.mnu12.CheckOnClick = True
        Me.mnu12.Name = "mnu12"
        Me.mnu12.Size = New System.Drawing.Size(165, 22)
        Me.mnu12.Text = "1:2"
        '
        'mnu13
        '
        Me.mnu13.CheckOnClick = True
        Me.mnu13.Name = "mnu13"
        Me.mnu13.Size = New System.Drawing.Size(165, 22)
        Me.mnu13.Text = "1:3"
        '
        'mnu14
        '
        Me.mnu14.CheckOnClick = True
        Me.mnu14.Name = "mnu14"
        Me.mnu14.Size = New System.Drawing.Size(165, 22)
        Me.mnu14.Text = "1:4"
        '
        'View6
        '
        Me.View6.Name = "View6"
        Me.View6.Size = New System.Drawing.Size(228, 22)
        Me.View6.Text = "&Refresh"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(225, 6)
        '
        'ShowHiddenDevicesToolStripMenuItem
        '
        Me.ShowHiddenDevicesToolStripMenuItem.CheckOnClick = True
        Me.ShowHiddenDevicesToolStripMenuItem.Name = "ShowHiddenDevicesToolStripMenuItem"
        Me.ShowHiddenDevicesToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.ShowHiddenDevicesToolStripMenuItem.Text = "Show Hidden Devices"
        '
        'SaveManagedListStateToolStripMenuItem
        '
        Me.SaveManagedListStateToolStripMenuItem.Name = "SaveManagedListStateToolStripMenuItem"
        Me.SaveManagedListStateToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.SaveManagedListStateToolStripMenuItem.Text = "Save Managed List Layout"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(225, 6)
        '
        'TransparencyToolStripMenuItem
        '
        Me.TransparencyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Level1ToolStripMenuItem, Me.Level2ToolStripMenuItem, Me.Level3ToolStripMenuItem, Me.Level4ToolStripMenuItem})
        Me.TransparencyToolStripMenuItem.Name = "TransparencyToolStripMenuItem"
        Me.TransparencyToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.TransparencyToolStripMenuItem.Text = "Transparency"
        '
        'Level1ToolStripMenuItem
        '
        Me.Level1ToolStripMenuItem.Name = "Level1ToolStripMenuItem"
        Me.Level1ToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.Level1ToolStripMenuItem.Text = "Opaque (100%)"
        '
        'Level2ToolStripMenuItem
        '
        Me.Level2ToolStripMenuItem.Name = "Level2ToolStripMenuItem"
        Me.Level2ToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.Level2ToolStripMenuItem.Text = "75%"
        '
        'Level3ToolStripMenuItem
        '
        Me.Level3ToolStripMenuItem.Name = "Level3ToolStripMenuItem"
        Me.Level3ToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.Level3ToolStripMenuItem.Text = "50%"
        '
        'Level4ToolStripMenuItem
        '
        Me.Level4ToolStripMenuItem.Name = "Level4ToolStripMenuItem"
        Me.Level4ToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.Level4ToolStripMenuItem.Text = "25%"
        '
        'Tools0
        '
        Me.Tools0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tools1, Me.Tools2, Me.ToolStripMenuItem14, Me.Tools5, Me.Tools6, Me.Tools7, Me.Tools8, Me.SetPasswordsToolStripMenuItem, Me.EncryptToolStripMenuItem, Me.VNCDeploymentToolToolStripMenuItem, Me.ToolStripMenuItem15, Me.Tools10, Me.Tools11, Me.ToolStripMenuItem16, Me.TroubleshootingToolStripMenuItem, Me.Tools9})
        Me.Tools0.Name = "Tools0"
        Me.Tools0.Size = New System.Drawing.Size(52, 20)
        Me.Tools0.Text = "&Tools"
        '
        'Tools1
        '
        Me.Tools1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tools1_1, Me.Tools1_2, Me.Tools1_4, Me.Tools1_3, Me.FromGroupsxmlFileToolStripMenuItem, Me.ToolStripMenuItem24, Me.ImportOldCoonectionLogsToolStripMenuItem})
        Me.Tools1.Name = "Tools1"
        Me.Tools1.Size = New System.Drawing.Size(256, 22)
        Me.Tools1.Text = "&Import"
        '
        'Tools1_1
        '
        Me.Tools1_1.Name = "Tools1_1"
        Me.Tools1_1.Size = New System.Drawing.Size(242, 22)
        Me.Tools1_1.Text = "From CSV File..."
        '
        'Tools1_2
        '
        Me.Tools1_2.Name = "Tools1_2"
        Me.Tools1_2.Size = New System.Drawing.Size(242, 22)
        Me.Tools1_2.Text = "From Tab Delimited File..."
        '
        'Tools1_4
        '
        Me.Tools1_4.Name = "Tools1_4"
        Me.Tools1_4.Size = New System.Drawing.Size(242, 22)
        Me.Tools1_4.Text = "VNC Import Wizard..."
        '
        'Tools1_3
        '
        Me.Tools1_3.Name = "Tools1_3"
        Me.Tools1_3.Size = New System.Drawing.Size(242, 22)
        Me.Tools1_3.Text = "From Active Directory..."
        '
        'FromGroupsxmlFileToolStripMenuItem
        '
        Me.FromGroupsxmlFileToolStripMenuItem.Name = "FromGroupsxmlFileToolStripMenuItem"
        Me.FromGroupsxmlFileToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.FromGroupsxmlFileToolStripMenuItem.Text = "From groups.xml File..."
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(239, 6)
        '
        'ImportOldCoonectionLogsToolStripMenuItem
        '
        Me.ImportOldCoonectionLogsToolStripMenuItem.Name = "ImportOldCoonectionLogsToolStripMenuItem"
        Me.ImportOldCoonectionLogsToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.ImportOldCoonectionLogsToolStripMenuItem.Text = "Old Connection Logs..."
        '
        'Tools2
        '
        Me.Tools2.Name = "Tools2"
        Me.Tools2.Size = New System.Drawing.Size(256, 22)
        Me.Tools2.Text = "&Search Computers..."
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(253, 6)
        '
        'Tools5
        '
        Me.Tools5.Name = "Tools5"
        Me.Tools5.Size = New System.Drawing.Size(256, 22)
        Me.Tools5.Text = "Resolve MAC Address to IP..."
        '
        'Tools6
        '
        Me.Tools6.Name = "Tools6"
        Me.Tools6.Size = New System.Drawing.Size(256, 22)
        Me.Tools6.Text = "VNC &Password Utility..."
        '
        'Tools7
        '
        Me.Tools7.Name = "Tools7"
        Me.Tools7.Size = New System.Drawing.Size(256, 22)
        Me.Tools7.Text = "Company Manager..."
        '
        'Tools8
        '
        Me.Tools8.Name = "Tools8"
        Me.Tools8.Size = New System.Drawing.Size(256, 22)
        Me.Tools8.Text = "Passbook..."
        '
        'SetPasswordsToolStripMenuItem
        '
        Me.SetPasswordsToolStripMenuItem.Name = "SetPasswordsToolStripMenuItem"
        Me.SetPasswordsToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.SetPasswordsToolStripMenuItem.Text = "Set Passwords Wizard..."
        '
        'EncryptToolStripMenuItem
        '
        Me.EncryptToolStripMenuItem.Name = "EncryptToolStripMenuItem"
        Me.EncryptToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.EncryptToolStripMenuItem.Text = "Encrypt Tool..."
        '
        'VNCDeploymentToolToolStripMenuItem
        '
        Me.VNCDeploymentToolToolStripMenuItem.Name = "VNCDeploymentToolToolStripMenuItem"
        Me.VNCDeploymentToolToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.VNCDeploymentToolToolStripMenuItem.Text = "VNC Deployment Editor..."
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(253, 6)
        '
        'Tools10
        '
        Me.Tools10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tools10_1, Me.Tools10_2})
        Me.Tools10.Name = "Tools10"
        Me.Tools10.Size = New System.Drawing.Size(256, 22)
        Me.Tools10.Text = "Scripts and Commands"
        '
        'Tools10_1
        '
        Me.Tools10_1.Name = "Tools10_1"
        Me.Tools10_1.Size = New System.Drawing.Size(221, 22)
        Me.Tools10_1.Text = "Edit Scripts..."
        '
        'Tools10_2
        '
        Me.Tools10_2.Name = "Tools10_2"
        Me.Tools10_2.Size = New System.Drawing.Size(221, 22)
        Me.Tools10_2.Text = "Edit Custom Commands..."
        '
        'Tools11
        '
        Me.Tools11.Name = "Tools11"
        Me.Tools11.Size = New System.Drawing.Size(256, 22)
        Me.Tools11.Text = "Maintenance Log Viewer..."
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(253, 6)
        '
        'TroubleshootingToolStripMenuItem
        '
        Me.TroubleshootingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearVNCPasswordsToolStripMenuItem, Me.ClearWindowsPasswordsToolStripMenuItem, Me.ToolStripMenuItem21, Me.LoggingEnabledToolStripMenuItem, Me.ViewDebugLogToolStripMenuItem})
        Me.TroubleshootingToolStripMenuItem.Name = "TroubleshootingToolStripMenuItem"
        Me.TroubleshootingToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.TroubleshootingToolStripMenuItem.Text = "Troubleshooting"
        '
        'ClearVNCPasswordsToolStripMenuItem
        '
        Me.ClearVNCPasswordsToolStripMenuItem.Name = "ClearVNCPasswordsToolStripMenuItem"
        Me.ClearVNCPasswordsToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ClearVNCPasswordsToolStripMenuItem.Text = "Clear Saved VNC Passwords"
        '
        'ClearWindowsPasswordsToolStripMenuItem
        '
        Me.ClearWindowsPasswordsToolStripMenuItem.Name = "ClearWindowsPasswordsToolStripMenuItem"
        Me.ClearWindowsPasswordsToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ClearWindowsPasswordsToolStripMenuItem.Text = "Clear Saved Windows Passwords"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(260, 6)
        '
        'LoggingEnabledToolStripMenuItem
        '
        Me.LoggingEnabledToolStripMenuItem.Name = "LoggingEnabledToolStripMenuItem"
        Me.LoggingEnabledToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.LoggingEnabledToolStripMenuItem.Text = "Debug Logging Enabled"
        '
        'ViewDebugLogToolStripMenuItem
        '
        Me.ViewDebugLogToolStripMenuItem.Name = "ViewDebugLogToolStripMenuItem"
        Me.ViewDebugLogToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ViewDebugLogToolStripMenuItem.Text = "View Debug Log"
        '
        'Tools9
        '
        Me.Tools9.Name = "Tools9"
        Me.Tools9.Size = New System.Drawing.Size(256, 22)
        Me.Tools9.Text = "&Options..."
        '
        'Help0
        '
        Me.Help0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Help3, Me.Help4, Me.ToolStripMenuItem17, Me.Help2, Me.Help5, Me.ToolStripMenuItem18, Me.Help1, Me.ToolStripMenuItem20, Me.Help6})
        Me.Help0.Name = "Help0"
        Me.Help0.Size = New System.Drawing.Size(45, 20)
        Me.Help0.Text = "&Help"
        '
        'Help3
        '
        Me.Help3.Name = "Help3"
        Me.Help3.Size = New System.Drawing.Size(235, 22)
        Me.Help3.Text = "&Contents (Blog)"
        '
        'Help4
        '
        Me.Help4.Name = "Help4"
        Me.Help4.Size = New System.Drawing.Size(235, 22)
        Me.Help4.Text = "Send a Note to Support..."
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(232, 6)
        '
        'Help2
        '
        Me.Help2.Name = "Help2"
        Me.Help2.Size = New System.Drawing.Size(235, 22)
        Me.Help2.Text = "Product &Web Site"
        '
        'Help5
        '
        Me.Help5.Name = "Help5"
        Me.Help5.Size = New System.Drawing.Size(235, 22)
        Me.Help5.Text = "Check for &Updates..."
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(232, 6)
        '
        'Help1
        '
        Me.Help1.Name = "Help1"
        Me.Help1.Size = New System.Drawing.Size(235, 22)
        Me.Help1.Text = "&Register..."
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(232, 6)
        '
        'Help6
        '
        Me.Help6.Name = "Help6"
        Me.Help6.Size = New System.Drawing.Size(235, 22)
        Me.Help6.Text = "&About..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbPreferences, Me.ToolStripSeparator1, Me.btnVNC, Me.btnRDP, Me.ToolStripSeparator2, Me.cmdMinimizeToTray, Me.cmdUpdate})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1024, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tbPreferences
        '
        Me.tbPreferences.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbPreferences.Name = "tbPreferences"
        Me.tbPreferences.Size = New System.Drawing.Size(85, 22)
        Me.tbPreferences.Text = "Preferences"
        Me.tbPreferences.ToolTipText = "Program options"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnVNC
        '
        Me.btnVNC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnVNC.Name = "btnVNC"
        Me.btnVNC.Size = New System.Drawing.Size(78, 22)
        Me.btnVNC.Text = "VNC Viewer"
        Me.btnVNC.ToolTipText = "Start the VNC viewer"
        '
        'btnRDP
        '
        Me.btnRDP.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnRDP.Name = "btnRDP"
        Me.btnRDP.Size = New System.Drawing.Size(155, 22)
        Me.btnRDP.Text = "Remote Desktop Client"
        Me.btnRDP.ToolTipText = "Start the Remote Desktop client"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'cmdMinimizeToTray
        '
        Me.cmdMinimizeToTray.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdMinimizeToTray.Name = "cmdMinimizeToTray"
        Me.cmdMinimizeToTray.Size = New System.Drawing.Size(120, 22)
        Me.cmdMinimizeToTray.Text = "Minimize to Tray"
        '
        'cmdUpdate
        '
        Me.cmdUpdate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdUpdate.Visible = False
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(155, 22)
        Me.cmdUpdate.Text = "New Version Available"
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 678)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sp1, Me.sp4, Me.SP5, Me.SP6})
        Me.StatusBar.ShowPanels = True
        Me.StatusBar.Size = New System.Drawing.Size(1024, 22)
        Me.StatusBar.TabIndex = 5
        '
        'sp1
        '
        Me.sp1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sp1.Name = "sp1"
        Me.sp1.Text = "Ready"
        Me.sp1.Width = 357
        '
        'sp4
        '
        Me.sp4.Name = "sp4"
        Me.sp4.Width = 200
        '
        'SP5
        '
        Me.SP5.Name = "SP5"
        Me.SP5.Width = 150
        '
        'SP6
        '
        Me.SP6.Name = "SP6"
        Me.SP6.Width = 300
        '
        'LogPanel
        '
        Me.LogPanel.Controls.Add(Me.Panel1)
        Me.LogPanel.Controls.Add(Me.Panel2)
        Me.LogPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LogPanel.Location = New System.Drawing.Point(0, 548)
        Me.LogPanel.Name = "LogPanel"
        Me.LogPanel.Size = New System.Drawing.Size(1024, 130)
        Me.LogPanel.TabIndex = 4
        Me.LogPanel.Text = "Log"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtLog)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel1.Size = New System.Drawing.Size(1024, 126)
        Me.Panel1.TabIndex = 1
        '
        'txtLog
        '
        Me.txtLog.BackColor = System.Drawing.SystemColors.Window
        Me.txtLog.DetectUrls = True
        Me.txtLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLog.Location = New System.Drawing.Point(3, 3)
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ReadOnly = True
        Me.txtLog.Size = New System.Drawing.Size(1018, 120)
        Me.txtLog.TabIndex = 0
        Me.txtLog.Text = ""
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1024, 4)
        Me.Panel2.TabIndex = 0
        '
        'WaitPanel
        '
        Me.WaitPanel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.WaitPanel.BackColor = System.Drawing.SystemColors.Info
        Me.WaitPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WaitPanel.Controls.Add(Me.Label1)
        Me.WaitPanel.Location = New System.Drawing.Point(387, 300)
        Me.WaitPanel.Name = "WaitPanel"
        Me.WaitPanel.Size = New System.Drawing.Size(250, 60)
        Me.WaitPanel.TabIndex = 6
        Me.WaitPanel.Visible = False
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(248, 58)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Please wait..."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 49)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolBox)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1024, 499)
        Me.SplitContainer1.SplitterDistance = 200
        Me.SplitContainer1.TabIndex = 3
        '
        'ToolBox
        '
        Me.ToolBox.Controls.Add(Me.OL_ManagedGroups)
        Me.ToolBox.Controls.Add(Me.NavigatorControlGroup1)
        Me.ToolBox.Controls.Add(Me.NavigatorControlGroup2)
        Me.ToolBox.Controls.Add(Me.NavigatorGroupItemContainerPanel7)
        Me.ToolBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolBox.Location = New System.Drawing.Point(0, 0)
        Me.ToolBox.Name = "ToolBox"
        Me.ToolBox.Size = New System.Drawing.Size(200, 499)
        Me.ToolBox.TabIndex = 0
        '
        'OL_ManagedGroups
        '
        Me.OL_ManagedGroups.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OL_ManagedGroups.Controls.Add(Me.Panel3)
        Me.OL_ManagedGroups.Location = New System.Drawing.Point(0, 22)
        Me.OL_ManagedGroups.Name = "OL_ManagedGroups"
        Me.OL_ManagedGroups.Size = New System.Drawing.Size(200, 477)
        Me.OL_ManagedGroups.TabIndex = 0
        Me.OL_ManagedGroups.Text = "Managed Groups"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.GroupsTree)
        Me.Panel3.Controls.Add(Me.cmdSearch2)
        Me.Panel3.Controls.Add(Me.txtSearch)
        Me.Panel3.Controls.Add(Me.ToolStrip2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(200, 499)
        Me.Panel3.TabIndex = 0
        '
        'GroupsTree
        '
        Me.GroupsTree.AllowDrop = True
        Me.GroupsTree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupsTree.ContextMenuStrip = Me.NetworkMenuStrip
        Me.GroupsTree.HideSelection = False
        Me.GroupsTree.ImageIndex = 0
        Me.GroupsTree.ImageList = Me.GroupsImages
        Me.GroupsTree.Location = New System.Drawing.Point(0, 53)
        Me.GroupsTree.Name = "GroupsTree"
        TreeNode1.ImageIndex = 0
        TreeNode1.Name = "ManagedGroupsNode"
        TreeNode1.SelectedImageIndex = 0
        TreeNode1.Text = "Managed Groups"
        TreeNode2.ContextMenuStrip = Me.mnuNetworkPlaces
        TreeNode2.ImageIndex = 2
        TreeNode2.Name = "NetworkPlacesNode"
        TreeNode2.SelectedImageIndex = 2
        TreeNode2.Text = "My Network Places"
        Me.GroupsTree.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2})
        Me.GroupsTree.SelectedImageIndex = 0
        Me.GroupsTree.Size = New System.Drawing.Size(200, 446)
        Me.GroupsTree.TabIndex = 3
        '
        'cmdSearch2
        '
        Me.cmdSearch2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSearch2.Location = New System.Drawing.Point(157, 27)
        Me.cmdSearch2.Name = "cmdSearch2"
        Me.cmdSearch2.Size = New System.Drawing.Size(40, 22)
        Me.cmdSearch2.TabIndex = 2
        Me.cmdSearch2.Text = "Find"
        Me.cmdSearch2.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.FocusSelect = True
        Me.txtSearch.Location = New System.Drawing.Point(3, 28)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.PromptText = "Search all groups"
        Me.txtSearch.Size = New System.Drawing.Size(150, 20)
        Me.txtSearch.TabIndex = 1
        '
        'ToolStrip2
        '
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNewGroup, Me.btnNewNetworkPlace, Me.ToolStripSeparator9, Me.ToolStripLabel1, Me.ToolStripLabel2, Me.ToolStripSeparator10, Me.tbRefreshGroups})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(200, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'btnNewGroup
        '
        Me.btnNewGroup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnNewGroup.Name = "btnNewGroup"
        Me.btnNewGroup.Size = New System.Drawing.Size(71, 22)
        Me.btnNewGroup.Text = "New Group"
        Me.btnNewGroup.ToolTipText = "New managed group"
        '
        'btnNewNetworkPlace
        '
        Me.btnNewNetworkPlace.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnNewNetworkPlace.Name = "btnNewNetworkPlace"
        Me.btnNewNetworkPlace.Size = New System.Drawing.Size(78, 22)
        Me.btnNewNetworkPlace.Text = "Add Domain"
        Me.btnNewNetworkPlace.ToolTipText = "Add a domain or workgroup"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(0, 22)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(0, 22)
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'tbRefreshGroups
        '
        Me.tbRefreshGroups.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbRefreshGroups.Name = "tbRefreshGroups"
        Me.tbRefreshGroups.Size = New System.Drawing.Size(57, 22)
        Me.tbRefreshGroups.Text = "Refresh"
        Me.tbRefreshGroups.ToolTipText = "Refresh the computer list"
        '
        'NavigatorControlGroup1
        '
        Me.NavigatorControlGroup1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.NavigatorControlGroup1.Location = New System.Drawing.Point(0, 499)
        Me.NavigatorControlGroup1.Name = "NavigatorControlGroup1"
        Me.NavigatorControlGroup1.Size = New System.Drawing.Size(200, 0)
        Me.NavigatorControlGroup1.TabIndex = 1
        Me.NavigatorControlGroup1.Visible = False
        '
        'NavigatorControlGroup2
        '
        Me.NavigatorControlGroup2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.NavigatorControlGroup2.Location = New System.Drawing.Point(0, 499)
        Me.NavigatorControlGroup2.Name = "NavigatorControlGroup2"
        Me.NavigatorControlGroup2.Size = New System.Drawing.Size(200, 0)
        Me.NavigatorControlGroup2.TabIndex = 2
        Me.NavigatorControlGroup2.Visible = False
        '
        'NavigatorGroupItemContainerPanel7
        '
        Me.NavigatorGroupItemContainerPanel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.NavigatorGroupItemContainerPanel7.Location = New System.Drawing.Point(0, 499)
        Me.NavigatorGroupItemContainerPanel7.Name = "NavigatorGroupItemContainerPanel7"
        Me.NavigatorGroupItemContainerPanel7.Size = New System.Drawing.Size(200, 0)
        Me.NavigatorGroupItemContainerPanel7.TabIndex = 3
        Me.NavigatorGroupItemContainerPanel7.Visible = False
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.RightTab)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.OutlookNavigator1)
        Me.SplitContainer2.Size = New System.Drawing.Size(820, 499)
        Me.SplitContainer2.SplitterDistance = 616
        Me.SplitContainer2.TabIndex = 0
        '
        'RightTab
        '
        Me.RightTab.Controls.Add(Me.ManagedListTab)
        Me.RightTab.ContextMenuStrip = Me.TabsMenuStrip
        Me.RightTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RightTab.ImageList = Me.TabImages
        Me.RightTab.Location = New System.Drawing.Point(0, 0)
        Me.RightTab.Name = "RightTab"
        Me.RightTab.SelectedTabIndex = 0
        Me.RightTab.Size = New System.Drawing.Size(616, 499)
        Me.RightTab.TabIndex = 0
        '
        'ManagedListTab
        '
        Me.ManagedListTab.AttachedControl = Me.TabControlPanel1
        Me.ManagedListTab.Name = "ManagedListTab"
        Me.ManagedListTab.Text = "Managed List"
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.Controls.Add(Me.ContainerPanel1)
        Me.TabControlPanel1.Controls.Add(Me.spacerPanel)
        Me.TabControlPanel1.Controls.Add(Me.Panel5)
        Me.TabControlPanel1.Controls.Add(Me.ToolStrip3)
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Size = New System.Drawing.Size(608, 473)
        Me.TabControlPanel1.TabIndex = 1
        '
        'ContainerPanel1
        '
        Me.ContainerPanel1.Controls.Add(Me.lstClients)
        Me.ContainerPanel1.Controls.Add(Me.MainBrowser)
        Me.ContainerPanel1.Controls.Add(Me.cmbTrueFalse)
        Me.ContainerPanel1.Controls.Add(Me.txtEdit)
        Me.ContainerPanel1.Controls.Add(Me.txtServer)
        Me.ContainerPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContainerPanel1.Location = New System.Drawing.Point(0, 59)
        Me.ContainerPanel1.Name = "ContainerPanel1"
        Me.ContainerPanel1.Size = New System.Drawing.Size(608, 414)
        Me.ContainerPanel1.TabIndex = 3
        '
        'lstClients
        '
        Me.lstClients.AllowDrop = True
        Me.lstClients.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader12, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.lstClients.ContextMenuStrip = Me.ClientsMenu
        Me.lstClients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstClients.FullRowSelect = True
        Me.lstClients.HideSelection = False
        Me.lstClients.Location = New System.Drawing.Point(0, 0)
        Me.lstClients.Name = "lstClients"
        Me.lstClients.Size = New System.Drawing.Size(608, 414)
        Me.lstClients.StateImageList = Me.ImageList1
        Me.lstClients.TabIndex = 0
        Me.lstClients.UseCompatibleStateImageBehavior = False
        Me.lstClients.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Computer Name"
        Me.ColumnHeader1.Width = 140
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "IP Address"
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "VNC Found"
        Me.ColumnHeader3.Width = 70
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "RDP Enabled"
        Me.ColumnHeader4.Width = 75
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Online"
        Me.ColumnHeader12.Width = 55
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Last User"
        Me.ColumnHeader6.Width = 100
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Comments"
        Me.ColumnHeader7.Width = 150
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Last Polled"
        Me.ColumnHeader8.Width = 110
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Last Access"
        Me.ColumnHeader9.Width = 110
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Last Up"
        Me.ColumnHeader10.Width = 110
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "VNC Version"
        Me.ColumnHeader11.Width = 80
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "User"
        Me.ColumnHeader13.Width = 80
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Location"
        Me.ColumnHeader14.Width = 100
        '
        'MainBrowser
        '
        Me.MainBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainBrowser.Location = New System.Drawing.Point(0, 0)
        Me.MainBrowser.Name = "MainBrowser"
        Me.MainBrowser.Size = New System.Drawing.Size(608, 414)
        Me.MainBrowser.TabIndex = 1
        '
        'cmbTrueFalse
        '
        Me.cmbTrueFalse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTrueFalse.FormattingEnabled = True
        Me.cmbTrueFalse.Items.AddRange(New Object() {"True", "False"})
        Me.cmbTrueFalse.Location = New System.Drawing.Point(0, 0)
        Me.cmbTrueFalse.Name = "cmbTrueFalse"
        Me.cmbTrueFalse.Size = New System.Drawing.Size(80, 21)
        Me.cmbTrueFalse.TabIndex = 2
        Me.cmbTrueFalse.Visible = False
        '
        'txtEdit
        '
        Me.txtEdit.Location = New System.Drawing.Point(0, 0)
        Me.txtEdit.Name = "txtEdit"
        Me.txtEdit.Size = New System.Drawing.Size(100, 20)
        Me.txtEdit.TabIndex = 3
        Me.txtEdit.Visible = False
        '
        'txtServer
        '
        Me.txtServer.Location = New System.Drawing.Point(0, 0)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(100, 20)
        Me.txtServer.TabIndex = 4
        Me.txtServer.Visible = False
        '
        'spacerPanel
        '
        Me.spacerPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.spacerPanel.Location = New System.Drawing.Point(0, 56)
        Me.spacerPanel.Name = "spacerPanel"
        Me.spacerPanel.Size = New System.Drawing.Size(608, 3)
        Me.spacerPanel.TabIndex = 2
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.cmdClearFilter)
        Me.Panel5.Controls.Add(Me.txtFilter)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 25)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(608, 31)
        Me.Panel5.TabIndex = 1
        '
        'cmdClearFilter
        '
        Me.cmdClearFilter.Location = New System.Drawing.Point(309, 4)
        Me.cmdClearFilter.Name = "cmdClearFilter"
        Me.cmdClearFilter.Size = New System.Drawing.Size(75, 23)
        Me.cmdClearFilter.TabIndex = 1
        Me.cmdClearFilter.Text = "Clear Filter"
        '
        'txtFilter
        '
        Me.txtFilter.FocusSelect = True
        Me.txtFilter.Location = New System.Drawing.Point(3, 5)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.PromptText = "Filter this list (press Enter)"
        Me.txtFilter.Size = New System.Drawing.Size(300, 20)
        Me.txtFilter.TabIndex = 0
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.ToolStripSeparator3, Me.cmdVNC, Me.cmdRDP, Me.cmdSSH, Me.cmdTelnet, Me.cmdPutty, Me.cmdSnapshot, Me.ToolStripSeparator4, Me.cmdRefresh, Me.ToolStripSeparator5, Me.cmdRescanGroup, Me.cmdPowerShell, Me.cmdExport, Me.cmdCmd, Me.ToolStripSeparator6, Me.ToolStripSeparator7, Me.cmdBrowser80, Me.cmdBrowserSSL, Me.ToolStripSeparator8})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(608, 25)
        Me.ToolStrip3.TabIndex = 0
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddManuallyToolStripMenuItem, Me.ActiveDirectoryPickerToolStripMenuItem1, Me.ActiveDirectorySearrchToolStripMenuItem})
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(95, 22)
        Me.ToolStripDropDownButton1.Text = "Add Computer"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'cmdVNC
        '
        Me.cmdVNC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdVNC.Name = "cmdVNC"
        Me.cmdVNC.Size = New System.Drawing.Size(29, 22)
        Me.cmdVNC.Text = "VNC"
        Me.cmdVNC.ToolTipText = "Connect with VNC"
        '
        'cmdRDP
        '
        Me.cmdRDP.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdRDP.Name = "cmdRDP"
        Me.cmdRDP.Size = New System.Drawing.Size(29, 22)
        Me.cmdRDP.Text = "RDP"
        Me.cmdRDP.ToolTipText = "Connect with Remote Desktop"
        '
        'cmdSSH
        '
        Me.cmdSSH.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdSSH.Name = "cmdSSH"
        Me.cmdSSH.Size = New System.Drawing.Size(29, 22)
        Me.cmdSSH.Text = "SSH"
        Me.cmdSSH.ToolTipText = "Connect with SSH"
        '
        'cmdTelnet
        '
        Me.cmdTelnet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdTelnet.Name = "cmdTelnet"
        Me.cmdTelnet.Size = New System.Drawing.Size(99, 22)
        Me.cmdTelnet.Text = "Remote Prompt"
        Me.cmdTelnet.ToolTipText = "Remote command prompt"
        '
        'cmdPutty
        '
        Me.cmdPutty.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdPutty.Name = "cmdPutty"
        Me.cmdPutty.Size = New System.Drawing.Size(43, 22)
        Me.cmdPutty.Text = "PuTTY"
        Me.cmdPutty.ToolTipText = "Open PuTTY"
        '
        'cmdSnapshot
        '
        Me.cmdSnapshot.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdSnapshot.Name = "cmdSnapshot"
        Me.cmdSnapshot.Size = New System.Drawing.Size(106, 22)
        Me.cmdSnapshot.Text = "Screen Capture"
        Me.cmdSnapshot.ToolTipText = "Capture the screen"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'cmdRefresh
        '
        Me.cmdRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(57, 22)
        Me.cmdRefresh.Text = "Refresh"
        Me.cmdRefresh.ToolTipText = "Refresh the list"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'cmdRescanGroup
        '
        Me.cmdRescanGroup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdRescanGroup.Name = "cmdRescanGroup"
        Me.cmdRescanGroup.Size = New System.Drawing.Size(92, 22)
        Me.cmdRescanGroup.Text = "Rescan Group"
        Me.cmdRescanGroup.ToolTipText = "Scan the selected group again"
        '
        'cmdPowerShell
        '
        Me.cmdPowerShell.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdPowerShell.Name = "cmdPowerShell"
        Me.cmdPowerShell.Size = New System.Drawing.Size(78, 22)
        Me.cmdPowerShell.Text = "PowerShell"
        Me.cmdPowerShell.ToolTipText = "Remote PowerShell session"
        '
        'cmdExport
        '
        Me.cmdExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(78, 22)
        Me.cmdExport.Text = "Export CSV"
        Me.cmdExport.ToolTipText = "Export the group to a CSV file"
        '
        'cmdCmd
        '
        Me.cmdCmd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdCmd.Name = "cmdCmd"
        Me.cmdCmd.Size = New System.Drawing.Size(85, 22)
        Me.cmdCmd.Text = "Cmd (Admin)"
        Me.cmdCmd.ToolTipText = "Local elevated command prompt"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'cmdBrowser80
        '
        Me.cmdBrowser80.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdBrowser80.Name = "cmdBrowser80"
        Me.cmdBrowser80.Size = New System.Drawing.Size(36, 22)
        Me.cmdBrowser80.Text = "HTTP"
        Me.cmdBrowser80.ToolTipText = "Open http:// on the computer"
        '
        'cmdBrowserSSL
        '
        Me.cmdBrowserSSL.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdBrowserSSL.Name = "cmdBrowserSSL"
        Me.cmdBrowserSSL.Size = New System.Drawing.Size(43, 22)
        Me.cmdBrowserSSL.Text = "HTTPS"
        Me.cmdBrowserSSL.ToolTipText = "Open https:// on the computer"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'AddManuallyToolStripMenuItem
        '
        Me.AddManuallyToolStripMenuItem.Name = "AddManuallyToolStripMenuItem"
        Me.AddManuallyToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.AddManuallyToolStripMenuItem.Text = "Manually..."
        '
        'ActiveDirectoryPickerToolStripMenuItem1
        '
        Me.ActiveDirectoryPickerToolStripMenuItem1.Name = "ActiveDirectoryPickerToolStripMenuItem1"
        Me.ActiveDirectoryPickerToolStripMenuItem1.Size = New System.Drawing.Size(250, 22)
        Me.ActiveDirectoryPickerToolStripMenuItem1.Text = "From Active Directory Picker..."
        '
        'ActiveDirectorySearrchToolStripMenuItem
        '
        Me.ActiveDirectorySearrchToolStripMenuItem.Name = "ActiveDirectorySearrchToolStripMenuItem"
        Me.ActiveDirectorySearrchToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.ActiveDirectorySearrchToolStripMenuItem.Text = "From Active Directory Search..."
        '
        'OutlookNavigator1
        '
        Me.OutlookNavigator1.Controls.Add(Me.ngCommonTasks)
        Me.OutlookNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OutlookNavigator1.Location = New System.Drawing.Point(0, 0)
        Me.OutlookNavigator1.Name = "OutlookNavigator1"
        Me.OutlookNavigator1.Size = New System.Drawing.Size(200, 499)
        Me.OutlookNavigator1.TabIndex = 0
        '
        'ngCommonTasks
        '
        Me.ngCommonTasks.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ngCommonTasks.Controls.Add(Me.Panel4)
        Me.ngCommonTasks.Location = New System.Drawing.Point(0, 22)
        Me.ngCommonTasks.Name = "ngCommonTasks"
        Me.ngCommonTasks.Size = New System.Drawing.Size(200, 477)
        Me.ngCommonTasks.TabIndex = 0
        Me.ngCommonTasks.Text = "Common Tasks"
        '
        'Panel4
        '
        Me.Panel4.AutoScroll = True
        Me.Panel4.Controls.Add(Me.ExpandablePanel1)
        Me.Panel4.Controls.Add(Me.ExpandablePanel3)
        Me.Panel4.Controls.Add(Me.tbDeploymentTasks)
        Me.Panel4.Controls.Add(Me.tbRemoteManagement)
        Me.Panel4.Controls.Add(Me.tbGeneralTasks)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(200, 499)
        Me.Panel4.TabIndex = 0
        '
        'tbGeneralTasks
        '
        Me.tbGeneralTasks.Controls.Add(Me.ItemPanel1)
        Me.tbGeneralTasks.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbGeneralTasks.Location = New System.Drawing.Point(0, 0)
        Me.tbGeneralTasks.Name = "tbGeneralTasks"
        Me.tbGeneralTasks.Size = New System.Drawing.Size(183, 207)
        Me.tbGeneralTasks.TabIndex = 0
        Me.tbGeneralTasks.Text = "General Tasks"
        '
        'ItemPanel1
        '
        Me.ItemPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cmdNewManagedGroup, Me.cmdNewComputer1, Me.cmdNewComputer2, Me.cmdScanGroup, Me.cmdSnapImage, Me.ButtonItem2, Me.cmdPingComputer, Me.ButtonItem1})
        Me.ItemPanel1.Location = New System.Drawing.Point(0, 26)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(183, 181)
        Me.ItemPanel1.TabIndex = 0
        '
        'cmdNewManagedGroup
        '
        Me.cmdNewManagedGroup.Name = "cmdNewManagedGroup"
        Me.cmdNewManagedGroup.Text = "New Managed Group"
        '
        'cmdNewComputer1
        '
        Me.cmdNewComputer1.Name = "cmdNewComputer1"
        Me.cmdNewComputer1.Text = "New Computer"
        '
        'cmdNewComputer2
        '
        Me.cmdNewComputer2.Name = "cmdNewComputer2"
        Me.cmdNewComputer2.Text = "Add from Active Directory"
        '
        'cmdScanGroup
        '
        Me.cmdScanGroup.Name = "cmdScanGroup"
        Me.cmdScanGroup.Text = "Scan Group"
        '
        'cmdSnapImage
        '
        Me.cmdSnapImage.Name = "cmdSnapImage"
        Me.cmdSnapImage.Text = "Screen Capture"
        '
        'ButtonItem2
        '
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.Text = "Edit Hosts File"
        '
        'cmdPingComputer
        '
        Me.cmdPingComputer.Name = "cmdPingComputer"
        Me.cmdPingComputer.Text = "Ping Computer"
        '
        'ButtonItem1
        '
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.Text = "ButtonItem1"
        Me.ButtonItem1.Visible = False
        '
        'tbRemoteManagement
        '
        Me.tbRemoteManagement.Controls.Add(Me.ItemPanel2)
        Me.tbRemoteManagement.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbRemoteManagement.Location = New System.Drawing.Point(0, 207)
        Me.tbRemoteManagement.Name = "tbRemoteManagement"
        Me.tbRemoteManagement.Size = New System.Drawing.Size(183, 307)
        Me.tbRemoteManagement.TabIndex = 1
        Me.tbRemoteManagement.Text = "Remote Management"
        '
        'ItemPanel2
        '
        Me.ItemPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemPanel2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cmdConnectVNC, Me.cmdConnectRDP, Me.cmdConnectSSH, Me.cmdDefaultConnect, Me.cmdRemoteCommandPrompt, Me.cmdMMC, Me.cmdEcentViewer, Me.cmdStartupItems, Me.cmdEditStartupItemps, Me.cmdUpdateDNS, Me.cmdReboot})
        Me.ItemPanel2.Location = New System.Drawing.Point(0, 26)
        Me.ItemPanel2.Name = "ItemPanel2"
        Me.ItemPanel2.Size = New System.Drawing.Size(183, 281)
        Me.ItemPanel2.TabIndex = 0
        '
        'cmdConnectVNC
        '
        Me.cmdConnectVNC.Name = "cmdConnectVNC"
        Me.cmdConnectVNC.Text = "VNC Remote Control"
        '
        'cmdConnectRDP
        '
        Me.cmdConnectRDP.Name = "cmdConnectRDP"
        Me.cmdConnectRDP.Text = "Remote Desktop"
        '
        'cmdConnectSSH
        '
        Me.cmdConnectSSH.Name = "cmdConnectSSH"
        Me.cmdConnectSSH.Text = "SSH"
        '
        'cmdDefaultConnect
        '
        Me.cmdDefaultConnect.Name = "cmdDefaultConnect"
        Me.cmdDefaultConnect.Text = "Default Connect Action"
        '
        'cmdRemoteCommandPrompt
        '
        Me.cmdRemoteCommandPrompt.Name = "cmdRemoteCommandPrompt"
        Me.cmdRemoteCommandPrompt.Text = "Remote Command Prompt"
        '
        'cmdMMC
        '
        Me.cmdMMC.Name = "cmdMMC"
        Me.cmdMMC.Text = "Computer Management"
        '
        'cmdEcentViewer
        '
        Me.cmdEcentViewer.Name = "cmdEcentViewer"
        Me.cmdEcentViewer.Text = "Event Viewer"
        '
        'cmdStartupItems
        '
        Me.cmdStartupItems.Name = "cmdStartupItems"
        Me.cmdStartupItems.Text = "Processes"
        '
        'cmdEditStartupItemps
        '
        Me.cmdEditStartupItemps.Name = "cmdEditStartupItemps"
        Me.cmdEditStartupItemps.Text = "Startup Items"
        '
        'cmdUpdateDNS
        '
        Me.cmdUpdateDNS.Name = "cmdUpdateDNS"
        Me.cmdUpdateDNS.Text = "Refresh DNS"
        '
        'cmdReboot
        '
        Me.cmdReboot.Name = "cmdReboot"
        Me.cmdReboot.Text = "Reboot Computer"
        '
        'tbDeploymentTasks
        '
        Me.tbDeploymentTasks.Controls.Add(Me.ItemPanel3)
        Me.tbDeploymentTasks.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbDeploymentTasks.Location = New System.Drawing.Point(0, 514)
        Me.tbDeploymentTasks.Name = "tbDeploymentTasks"
        Me.tbDeploymentTasks.Size = New System.Drawing.Size(183, 182)
        Me.tbDeploymentTasks.TabIndex = 2
        Me.tbDeploymentTasks.Text = "Deployment Tasks"
        '
        'ItemPanel3
        '
        Me.ItemPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemPanel3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cmdDeployVNC, Me.cmdRemoveVNC, Me.cmdDeployEditor, Me.cmdEnableRDP, Me.cmdEditScripts, Me.cmdEditCustomCommands})
        Me.ItemPanel3.Location = New System.Drawing.Point(0, 26)
        Me.ItemPanel3.Name = "ItemPanel3"
        Me.ItemPanel3.Size = New System.Drawing.Size(183, 156)
        Me.ItemPanel3.TabIndex = 0
        '
        'cmdDeployVNC
        '
        Me.cmdDeployVNC.Name = "cmdDeployVNC"
        Me.cmdDeployVNC.Text = "Deploy VNC"
        '
        'cmdRemoveVNC
        '
        Me.cmdRemoveVNC.Name = "cmdRemoveVNC"
        Me.cmdRemoveVNC.Text = "Remove VNC"
        '
        'cmdDeployEditor
        '
        Me.cmdDeployEditor.Name = "cmdDeployEditor"
        Me.cmdDeployEditor.Text = "VNC Deployment Editor"
        '
        'cmdEnableRDP
        '
        Me.cmdEnableRDP.Name = "cmdEnableRDP"
        Me.cmdEnableRDP.Text = "Enable RDP Access"
        '
        'cmdEditScripts
        '
        Me.cmdEditScripts.Name = "cmdEditScripts"
        Me.cmdEditScripts.Text = "Edit Scripts"
        '
        'cmdEditCustomCommands
        '
        Me.cmdEditCustomCommands.Name = "cmdEditCustomCommands"
        Me.cmdEditCustomCommands.Text = "Edit Custom Commands"
        '
        'ExpandablePanel3
        '
        Me.ExpandablePanel3.Controls.Add(Me.cmdExecute)
        Me.ExpandablePanel3.Controls.Add(Me.cmbScripts)
        Me.ExpandablePanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandablePanel3.Location = New System.Drawing.Point(0, 640)
        Me.ExpandablePanel3.Name = "ExpandablePanel3"
        Me.ExpandablePanel3.Size = New System.Drawing.Size(183, 86)
        Me.ExpandablePanel3.TabIndex = 3
        Me.ExpandablePanel3.Text = "Remote Scripts"
        '
        'cmbScripts
        '
        Me.cmbScripts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbScripts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScripts.FormattingEnabled = True
        Me.cmbScripts.Location = New System.Drawing.Point(4, 30)
        Me.cmbScripts.Name = "cmbScripts"
        Me.cmbScripts.Size = New System.Drawing.Size(175, 21)
        Me.cmbScripts.TabIndex = 0
        '
        'cmdExecute
        '
        Me.cmdExecute.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExecute.Location = New System.Drawing.Point(104, 56)
        Me.cmdExecute.Name = "cmdExecute"
        Me.cmdExecute.Size = New System.Drawing.Size(75, 23)
        Me.cmdExecute.TabIndex = 1
        Me.cmdExecute.Text = "Run Script"
        '
        'ExpandablePanel1
        '
        Me.ExpandablePanel1.Controls.Add(Me.cmdExecuteCommand)
        Me.ExpandablePanel1.Controls.Add(Me.cmbCommands)
        Me.ExpandablePanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandablePanel1.Location = New System.Drawing.Point(0, 726)
        Me.ExpandablePanel1.Name = "ExpandablePanel1"
        Me.ExpandablePanel1.Size = New System.Drawing.Size(183, 86)
        Me.ExpandablePanel1.TabIndex = 4
        Me.ExpandablePanel1.Text = "Custom Commands"
        '
        'cmbCommands
        '
        Me.cmbCommands.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCommands.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCommands.FormattingEnabled = True
        Me.cmbCommands.Location = New System.Drawing.Point(4, 30)
        Me.cmbCommands.Name = "cmbCommands"
        Me.cmbCommands.Size = New System.Drawing.Size(175, 21)
        Me.cmbCommands.TabIndex = 0
        '
        'cmdExecuteCommand
        '
        Me.cmdExecuteCommand.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExecuteCommand.Location = New System.Drawing.Point(104, 56)
        Me.cmdExecuteCommand.Name = "cmdExecuteCommand"
        Me.cmdExecuteCommand.Size = New System.Drawing.Size(75, 23)
        Me.cmdExecuteCommand.TabIndex = 1
        Me.cmdExecuteCommand.Text = "Run"
        '
        'ClientsMenu
        '
        Me.ClientsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VNCToolStripMenuItem, Me.RDPToolStripMenuItem, Me.SSHToolStripMenuItem1, Me.Clients3, Me.Clients1, Me.Clients2, Me.Clients8, Me.ThumbnailsToolStripMenuItem, Me.QuickMassChangesToolStripMenuItem, Me.RefreshComputerDataToolStripMenuItem, Me.ToolStripMenuItem26, Me.PingComputerToolStripMenuItem, Me.TS_SendWakeOnLAN, Me.CaptureScreenToolStripMenuItem, Me.SpeedTestToolStripMenuItem, Me.CreateVNCDesktopShortcutToolStripMenuItem, Me.ExportComputersToolStripMenuItem, Me.ExecuteCommandToolStripMenuItem, Me.QuickMaintenanceLogToolStripMenuItem, Me.Clients14, Me.ToolStripMenuItem11, Me.Clients11, Me.ToolStripMenuItem12, Me.Clients13, Me.ToolStripMenuItem9, Me.NewToolStripMenuItem1, Me.EditToolStripMenuItem1, Me.ToolStripMenuItem25, Me.DeleteToolStripMenuItem1})
        Me.ClientsMenu.Name = "ClientsMenu"
        Me.ClientsMenu.Size = New System.Drawing.Size(273, 642)
        '
        'VNCToolStripMenuItem
        '
        Me.VNCToolStripMenuItem.Name = "VNCToolStripMenuItem"
        Me.VNCToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.VNCToolStripMenuItem.Text = "Connect VNC"
        '
        'RDPToolStripMenuItem
        '
        Me.RDPToolStripMenuItem.Name = "RDPToolStripMenuItem"
        Me.RDPToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.RDPToolStripMenuItem.Text = "Connect Remote Desktop"
        '
        'SSHToolStripMenuItem1
        '
        Me.SSHToolStripMenuItem1.Name = "SSHToolStripMenuItem1"
        Me.SSHToolStripMenuItem1.Size = New System.Drawing.Size(270, 22)
        Me.SSHToolStripMenuItem1.Text = "Connect SSH"
        '
        'Clients3
        '
        Me.Clients3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Clients3_1, Me.Clients3_2, Me.Clients3_3, Me.Clients3_4, Me.ToolStripMenuItem5, Me.Clients3_5, Me.ToolStripMenuItem7, Me.Clients3_6, Me.Clients3_8, Me.Clients3_7, Me.SSHToolStripMenuItem})
        Me.Clients3.Name = "Clients3"
        Me.Clients3.Size = New System.Drawing.Size(270, 22)
        Me.Clients3.Text = "Connect Using"
        '
        'Clients3_1
        '
        Me.Clients3_1.Name = "Clients3_1"
        Me.Clients3_1.Size = New System.Drawing.Size(249, 22)
        Me.Clients3_1.Text = "VNC"
        '
        'Clients3_2
        '
        Me.Clients3_2.Name = "Clients3_2"
        Me.Clients3_2.Size = New System.Drawing.Size(249, 22)
        Me.Clients3_2.Text = "VNC (View Only)"
        '
        'Clients3_3
        '
        Me.Clients3_3.Name = "Clients3_3"
        Me.Clients3_3.Size = New System.Drawing.Size(249, 22)
        Me.Clients3_3.Text = "VNC (Scaled)"
        '
        'Clients3_4
        '
        Me.Clients3_4.Name = "Clients3_4"
        Me.Clients3_4.Size = New System.Drawing.Size(249, 22)
        Me.Clients3_4.Text = "VNC Java Viewer (Port 5800)"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(246, 6)
        '
        'Clients3_5
        '
        Me.Clients3_5.Name = "Clients3_5"
        Me.Clients3_5.Size = New System.Drawing.Size(249, 22)
        Me.Clients3_5.Text = "Remote Desktop"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(246, 6)
        '
        'Clients3_6
        '
        Me.Clients3_6.Name = "Clients3_6"
        Me.Clients3_6.Size = New System.Drawing.Size(249, 22)
        Me.Clients3_6.Text = "Web Browser (80)"
        '
        'Clients3_8
        '
        Me.Clients3_8.Name = "Clients3_8"
        Me.Clients3_8.Size = New System.Drawing.Size(249, 22)
        Me.Clients3_8.Text = "Web Browser (443)"
        '
        'Clients3_7
        '
        Me.Clients3_7.Name = "Clients3_7"
        Me.Clients3_7.Size = New System.Drawing.Size(249, 22)
        Me.Clients3_7.Text = "Telnet (Putty)"
        '
        'SSHToolStripMenuItem
        '
        Me.SSHToolStripMenuItem.Name = "SSHToolStripMenuItem"
        Me.SSHToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.SSHToolStripMenuItem.Text = "SSH (Putty)"
        '
        'Clients1
        '
        Me.Clients1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Clients1_1, Me.Clients1_2, Me.Clients1_3, Me.Clients1_5, Me.Clients1_6, Me.Clients1_7, Me.Clients1_8, Me.Clients1_9})
        Me.Clients1.Name = "Clients1"
        Me.Clients1.Size = New System.Drawing.Size(270, 22)
        Me.Clients1.Text = "VNC"
        '
        'Clients1_1
        '
        Me.Clients1_1.Name = "Clients1_1"
        Me.Clients1_1.Size = New System.Drawing.Size(221, 22)
        Me.Clients1_1.Text = "Deploy VNC..."
        '
        'Clients1_2
        '
        Me.Clients1_2.Name = "Clients1_2"
        Me.Clients1_2.Size = New System.Drawing.Size(221, 22)
        Me.Clients1_2.Text = "Remove VNC..."
        '
        'Clients1_3
        '
        Me.Clients1_3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Clients1_3_1, Me.Clients1_3_2})
        Me.Clients1_3.Name = "Clients1_3"
        Me.Clients1_3.Size = New System.Drawing.Size(221, 22)
        Me.Clients1_3.Text = "VNC Service"
        '
        'Clients1_3_1
        '
        Me.Clients1_3_1.Name = "Clients1_3_1"
        Me.Clients1_3_1.Size = New System.Drawing.Size(130, 22)
        Me.Clients1_3_1.Text = "Start"
        '
        'Clients1_3_2
        '
        Me.Clients1_3_2.Name = "Clients1_3_2"
        Me.Clients1_3_2.Size = New System.Drawing.Size(130, 22)
        Me.Clients1_3_2.Text = "Stop"
        '
        'Clients1_5
        '
        Me.Clients1_5.Name = "Clients1_5"
        Me.Clients1_5.Size = New System.Drawing.Size(221, 22)
        Me.Clients1_5.Text = "Send Message..."
        '
        'Clients1_6
        '
        Me.Clients1_6.Name = "Clients1_6"
        Me.Clients1_6.Size = New System.Drawing.Size(221, 22)
        Me.Clients1_6.Text = "Change VNC Password..."
        '
        'Clients1_7
        '
        Me.Clients1_7.Name = "Clients1_7"
        Me.Clients1_7.Size = New System.Drawing.Size(221, 22)
        Me.Clients1_7.Text = "Diagnostics..."
        '
        'Clients1_8
        '
        Me.Clients1_8.Name = "Clients1_8"
        Me.Clients1_8.Size = New System.Drawing.Size(221, 22)
        Me.Clients1_8.Text = "Check VNC Version"
        '
        'Clients1_9
        '
        Me.Clients1_9.Name = "Clients1_9"
        Me.Clients1_9.Size = New System.Drawing.Size(221, 22)
        Me.Clients1_9.Text = "Add to Scan Ignore List"
        '
        'Clients2
        '
        Me.Clients2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Clients2_1, Me.Clients2_2, Me.Clients2_3, Me.Clients2_4, Me.ComputerAutoRunsEditorToolStripMenuItem, Me.Clients2_5, Me.Clients2_6, Me.Clients2_7, Me.Clients2_8, Me.Clients9, Me.mnuEventLog, Me.EditHostsFileToolStripMenuItem, Me.GetVerToolStripMenuItem})
        Me.Clients2.Name = "Clients2"
        Me.Clients2.Size = New System.Drawing.Size(270, 22)
        Me.Clients2.Text = "Windows Tools"
        '
        'Clients2_1
        '
        Me.Clients2_1.Name = "Clients2_1"
        Me.Clients2_1.Size = New System.Drawing.Size(249, 22)
        Me.Clients2_1.Text = "Scheduled Tasks..."
        '
        'Clients2_2
        '
        Me.Clients2_2.Name = "Clients2_2"
        Me.Clients2_2.Size = New System.Drawing.Size(249, 22)
        Me.Clients2_2.Text = "Services..."
        '
        'Clients2_3
        '
        Me.Clients2_3.Name = "Clients2_3"
        Me.Clients2_3.Size = New System.Drawing.Size(249, 22)
        Me.Clients2_3.Text = "Processes..."
        '
        'Clients2_4
        '
        Me.Clients2_4.Name = "Clients2_4"
        Me.Clients2_4.Size = New System.Drawing.Size(249, 22)
        Me.Clients2_4.Text = "Installed Software..."
        '
        'ComputerAutoRunsEditorToolStripMenuItem
        '
        Me.ComputerAutoRunsEditorToolStripMenuItem.Name = "ComputerAutoRunsEditorToolStripMenuItem"
        Me.ComputerAutoRunsEditorToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ComputerAutoRunsEditorToolStripMenuItem.Text = "Startup Items (AutoRuns)..."
        '
        'Clients2_5
        '
        Me.Clients2_5.Name = "Clients2_5"
        Me.Clients2_5.Size = New System.Drawing.Size(249, 22)
        Me.Clients2_5.Text = "Who Is Logged On?"
        '
        'Clients2_6
        '
        Me.Clients2_6.Name = "Clients2_6"
        Me.Clients2_6.Size = New System.Drawing.Size(249, 22)
        Me.Clients2_6.Text = "Change Windows Password..."
        '
        'Clients2_7
        '
        Me.Clients2_7.Name = "Clients2_7"
        Me.Clients2_7.Size = New System.Drawing.Size(249, 22)
        Me.Clients2_7.Text = "Reboot..."
        '
        'Clients2_8
        '
        Me.Clients2_8.Name = "Clients2_8"
        Me.Clients2_8.Size = New System.Drawing.Size(249, 22)
        Me.Clients2_8.Text = "Rename Computer..."
        '
        'Clients9
        '
        Me.Clients9.Name = "Clients9"
        Me.Clients9.Size = New System.Drawing.Size(249, 22)
        Me.Clients9.Text = "Computer Management"
        '
        'mnuEventLog
        '
        Me.mnuEventLog.Name = "mnuEventLog"
        Me.mnuEventLog.Size = New System.Drawing.Size(249, 22)
        Me.mnuEventLog.Text = "Event Viewer"
        '
        'EditHostsFileToolStripMenuItem
        '
        Me.EditHostsFileToolStripMenuItem.Name = "EditHostsFileToolStripMenuItem"
        Me.EditHostsFileToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.EditHostsFileToolStripMenuItem.Text = "Edit Hosts File..."
        '
        'GetVerToolStripMenuItem
        '
        Me.GetVerToolStripMenuItem.Name = "GetVerToolStripMenuItem"
        Me.GetVerToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.GetVerToolStripMenuItem.Text = "Get OS Version"
        '
        'Clients8
        '
        Me.Clients8.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CToolStripMenuItem, Me.DToolStripMenuItem, Me.EToolStripMenuItem, Me.FToolStripMenuItem, Me.GToolStripMenuItem, Me.HToolStripMenuItem, Me.IToolStripMenuItem, Me.ToolStripMenuItem10, Me.Clients8_1})
        Me.Clients8.Name = "Clients8"
        Me.Clients8.Size = New System.Drawing.Size(270, 22)
        Me.Clients8.Text = "Browse"
        '
        'CToolStripMenuItem
        '
        Me.CToolStripMenuItem.Name = "CToolStripMenuItem"
        Me.CToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.CToolStripMenuItem.Text = "C$"
        '
        'DToolStripMenuItem
        '
        Me.DToolStripMenuItem.Name = "DToolStripMenuItem"
        Me.DToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.DToolStripMenuItem.Text = "D$"
        '
        'EToolStripMenuItem
        '
        Me.EToolStripMenuItem.Name = "EToolStripMenuItem"
        Me.EToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.EToolStripMenuItem.Text = "E$"
        '
        'FToolStripMenuItem
        '
        Me.FToolStripMenuItem.Name = "FToolStripMenuItem"
        Me.FToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.FToolStripMenuItem.Text = "F$"
        '
        'GToolStripMenuItem
        '
        Me.GToolStripMenuItem.Name = "GToolStripMenuItem"
        Me.GToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.GToolStripMenuItem.Text = "G$"
        '
        'HToolStripMenuItem
        '
        Me.HToolStripMenuItem.Name = "HToolStripMenuItem"
        Me.HToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.HToolStripMenuItem.Text = "H$"
        '
        'IToolStripMenuItem
        '
        Me.IToolStripMenuItem.Name = "IToolStripMenuItem"
        Me.IToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.IToolStripMenuItem.Text = "I$"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(127, 6)
        '
        'Clients8_1
        '
        Me.Clients8_1.Name = "Clients8_1"
        Me.Clients8_1.Size = New System.Drawing.Size(130, 22)
        Me.Clients8_1.Text = "All Shares"
        '
        'ThumbnailsToolStripMenuItem
        '
        Me.ThumbnailsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToANewTabToolStripMenuItem, Me.ToolStripMenuItem22, Me.mnuExistingTab})
        Me.ThumbnailsToolStripMenuItem.Name = "ThumbnailsToolStripMenuItem"
        Me.ThumbnailsToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.ThumbnailsToolStripMenuItem.Text = "Thumbnails"
        '
        'AddToANewTabToolStripMenuItem
        '
        Me.AddToANewTabToolStripMenuItem.Name = "AddToANewTabToolStripMenuItem"
        Me.AddToANewTabToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.AddToANewTabToolStripMenuItem.Text = "Add to a New Tab..."
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(190, 6)
        '
        'mnuExistingTab
        '
        Me.mnuExistingTab.Name = "mnuExistingTab"
        Me.mnuExistingTab.Size = New System.Drawing.Size(193, 22)
        Me.mnuExistingTab.Text = "Add to Existing Tab"
        '
        'QuickMassChangesToolStripMenuItem
        '
        Me.QuickMassChangesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetComputerCommentToolStripMenuItem, Me.DefaultConnectActiomToolStripMenuItem, Me.HideComputers0ToolStripMenuItem})
        Me.QuickMassChangesToolStripMenuItem.Name = "QuickMassChangesToolStripMenuItem"
        Me.QuickMassChangesToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.QuickMassChangesToolStripMenuItem.Text = "Quick Mass Changes"
        '
        'SetComputerCommentToolStripMenuItem
        '
        Me.SetComputerCommentToolStripMenuItem.Name = "SetComputerCommentToolStripMenuItem"
        Me.SetComputerCommentToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.SetComputerCommentToolStripMenuItem.Text = "Set Comment..."
        '
        'DefaultConnectActiomToolStripMenuItem
        '
        Me.DefaultConnectActiomToolStripMenuItem.Name = "DefaultConnectActiomToolStripMenuItem"
        Me.DefaultConnectActiomToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.DefaultConnectActiomToolStripMenuItem.Text = "Set Default Connect Action..."
        '
        'HideComputers0ToolStripMenuItem
        '
        Me.HideComputers0ToolStripMenuItem.Name = "HideComputers0ToolStripMenuItem"
        Me.HideComputers0ToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.HideComputers0ToolStripMenuItem.Text = "Hide Computers"
        '
        'RefreshComputerDataToolStripMenuItem
        '
        Me.RefreshComputerDataToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UpdateMACAddressesToolStripMenuItem, Me.RescanSelectedComputerToolStripMenuItem, Me.Clients7, Me.RefreshCommentFromADToolStripMenuItem})
        Me.RefreshComputerDataToolStripMenuItem.Name = "RefreshComputerDataToolStripMenuItem"
        Me.RefreshComputerDataToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.RefreshComputerDataToolStripMenuItem.Text = "Refresh Computer Data"
        '
        'UpdateMACAddressesToolStripMenuItem
        '
        Me.UpdateMACAddressesToolStripMenuItem.Name = "UpdateMACAddressesToolStripMenuItem"
        Me.UpdateMACAddressesToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.UpdateMACAddressesToolStripMenuItem.Text = "Update MAC Addresses..."
        '
        'RescanSelectedComputerToolStripMenuItem
        '
        Me.RescanSelectedComputerToolStripMenuItem.Name = "RescanSelectedComputerToolStripMenuItem"
        Me.RescanSelectedComputerToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.RescanSelectedComputerToolStripMenuItem.Text = "Rescan Selected Computers"
        '
        'Clients7
        '
        Me.Clients7.Name = "Clients7"
        Me.Clients7.Size = New System.Drawing.Size(235, 22)
        Me.Clients7.Text = "Refresh DNS"
        '
        'RefreshCommentFromADToolStripMenuItem
        '
        Me.RefreshCommentFromADToolStripMenuItem.Name = "RefreshCommentFromADToolStripMenuItem"
        Me.RefreshCommentFromADToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.RefreshCommentFromADToolStripMenuItem.Text = "Refresh Comment from AD"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(267, 6)
        '
        'PingComputerToolStripMenuItem
        '
        Me.PingComputerToolStripMenuItem.Name = "PingComputerToolStripMenuItem"
        Me.PingComputerToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.PingComputerToolStripMenuItem.Text = "Ping..."
        '
        'TS_SendWakeOnLAN
        '
        Me.TS_SendWakeOnLAN.Name = "TS_SendWakeOnLAN"
        Me.TS_SendWakeOnLAN.Size = New System.Drawing.Size(270, 22)
        Me.TS_SendWakeOnLAN.Text = "Send Wake-on-LAN"
        '
        'CaptureScreenToolStripMenuItem
        '
        Me.CaptureScreenToolStripMenuItem.Name = "CaptureScreenToolStripMenuItem"
        Me.CaptureScreenToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.CaptureScreenToolStripMenuItem.Text = "Capture Screen..."
        '
        'SpeedTestToolStripMenuItem
        '
        Me.SpeedTestToolStripMenuItem.Name = "SpeedTestToolStripMenuItem"
        Me.SpeedTestToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.SpeedTestToolStripMenuItem.Text = "Speed Test..."
        '
        'CreateVNCDesktopShortcutToolStripMenuItem
        '
        Me.CreateVNCDesktopShortcutToolStripMenuItem.Name = "CreateVNCDesktopShortcutToolStripMenuItem"
        Me.CreateVNCDesktopShortcutToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.CreateVNCDesktopShortcutToolStripMenuItem.Text = "Create VNC Desktop Shortcut"
        '
        'ExportComputersToolStripMenuItem
        '
        Me.ExportComputersToolStripMenuItem.Name = "ExportComputersToolStripMenuItem"
        Me.ExportComputersToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.ExportComputersToolStripMenuItem.Text = "Export to XML..."
        '
        'ExecuteCommandToolStripMenuItem
        '
        Me.ExecuteCommandToolStripMenuItem.Name = "ExecuteCommandToolStripMenuItem"
        Me.ExecuteCommandToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.ExecuteCommandToolStripMenuItem.Text = "Start Notepad Remotely (Test)"
        '
        'QuickMaintenanceLogToolStripMenuItem
        '
        Me.QuickMaintenanceLogToolStripMenuItem.Name = "QuickMaintenanceLogToolStripMenuItem"
        Me.QuickMaintenanceLogToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.QuickMaintenanceLogToolStripMenuItem.Text = "Quick Maintenance Log Entry..."
        '
        'Clients14
        '
        Me.Clients14.Name = "Clients14"
        Me.Clients14.Size = New System.Drawing.Size(270, 22)
        Me.Clients14.Text = "Maintenance Log Entry..."
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(267, 6)
        '
        'Clients11
        '
        Me.Clients11.Name = "Clients11"
        Me.Clients11.Size = New System.Drawing.Size(270, 22)
        Me.Clients11.Text = "Refresh List"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(267, 6)
        '
        'Clients13
        '
        Me.Clients13.Name = "Clients13"
        Me.Clients13.Size = New System.Drawing.Size(270, 22)
        Me.Clients13.Text = "Continuous Ping"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(267, 6)
        '
        'NewToolStripMenuItem1
        '
        Me.NewToolStripMenuItem1.Name = "NewToolStripMenuItem1"
        Me.NewToolStripMenuItem1.Size = New System.Drawing.Size(270, 22)
        Me.NewToolStripMenuItem1.Text = "New Computer..."
        '
        'EditToolStripMenuItem1
        '
        Me.EditToolStripMenuItem1.Name = "EditToolStripMenuItem1"
        Me.EditToolStripMenuItem1.Size = New System.Drawing.Size(270, 22)
        Me.EditToolStripMenuItem1.Text = "Computer Properties..."
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(267, 6)
        '
        'DeleteToolStripMenuItem1
        '
        Me.DeleteToolStripMenuItem1.Name = "DeleteToolStripMenuItem1"
        Me.DeleteToolStripMenuItem1.Size = New System.Drawing.Size(270, 22)
        Me.DeleteToolStripMenuItem1.Text = "Delete Computers"
        '
        'GroupsMenuStrip
        '
        Me.GroupsMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Groups1, Me.Groups2, Me.Groups3, Me.Groups4, Me.ToolStripMenuItem4, Me.Groups5, Me.Groups13, Me.Groups6, Me.Groups7, Me.ToolStripMenuItem2, Me.Groups8, Me.Groups12, Me.Groups11, Me.ToolStripMenuItem3, Me.Groups10})
        Me.GroupsMenuStrip.Name = "GroupsMenuStrip"
        Me.GroupsMenuStrip.Size = New System.Drawing.Size(231, 334)
        '
        'Groups1
        '
        Me.Groups1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IPNetworkScanToolStripMenuItem})
        Me.Groups1.Name = "Groups1"
        Me.Groups1.Size = New System.Drawing.Size(228, 22)
        Me.Groups1.Text = "Scan"
        '
        'IPNetworkScanToolStripMenuItem
        '
        Me.IPNetworkScanToolStripMenuItem.Name = "IPNetworkScanToolStripMenuItem"
        Me.IPNetworkScanToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.IPNetworkScanToolStripMenuItem.Text = "IP Network Scan"
        '
        'Groups2
        '
        Me.Groups2.Name = "Groups2"
        Me.Groups2.Size = New System.Drawing.Size(228, 22)
        Me.Groups2.Text = "Refresh DNS"
        '
        'Groups3
        '
        Me.Groups3.Name = "Groups3"
        Me.Groups3.Size = New System.Drawing.Size(228, 22)
        Me.Groups3.Text = "Edit Scan Ignore List..."
        '
        'Groups4
        '
        Me.Groups4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Groups4_1, Me.Groups4_2, Me.Groups4_3})
        Me.Groups4.Name = "Groups4"
        Me.Groups4.Size = New System.Drawing.Size(228, 22)
        Me.Groups4.Text = "VNC Services"
        '
        'Groups4_1
        '
        Me.Groups4_1.Name = "Groups4_1"
        Me.Groups4_1.Size = New System.Drawing.Size(228, 22)
        Me.Groups4_1.Text = "Restart on All Computers"
        '
        'Groups4_2
        '
        Me.Groups4_2.Name = "Groups4_2"
        Me.Groups4_2.Size = New System.Drawing.Size(228, 22)
        Me.Groups4_2.Text = "Stop on All Computers"
        '
        'Groups4_3
        '
        Me.Groups4_3.Name = "Groups4_3"
        Me.Groups4_3.Size = New System.Drawing.Size(228, 22)
        Me.Groups4_3.Text = "Start on All Computers"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(225, 6)
        '
        'Groups5
        '
        Me.Groups5.Name = "Groups5"
        Me.Groups5.Size = New System.Drawing.Size(228, 22)
        Me.Groups5.Text = "Add Computer..."
        '
        'Groups13
        '
        Me.Groups13.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActiveDirectoryPickerToolStripMenuItem, Me.Groups13_2})
        Me.Groups13.Name = "Groups13"
        Me.Groups13.Size = New System.Drawing.Size(228, 22)
        Me.Groups13.Text = "Add Computers"
        '
        'ActiveDirectoryPickerToolStripMenuItem
        '
        Me.ActiveDirectoryPickerToolStripMenuItem.Name = "ActiveDirectoryPickerToolStripMenuItem"
        Me.ActiveDirectoryPickerToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.ActiveDirectoryPickerToolStripMenuItem.Text = "From Active Directory Picker..."
        '
        'Groups13_2
        '
        Me.Groups13_2.Name = "Groups13_2"
        Me.Groups13_2.Size = New System.Drawing.Size(277, 22)
        Me.Groups13_2.Text = "From Active Directory Search..."
        '
        'Groups6
        '
        Me.Groups6.Name = "Groups6"
        Me.Groups6.Size = New System.Drawing.Size(228, 22)
        Me.Groups6.Text = "Deploy VNC to Group..."
        '
        'Groups7
        '
        Me.Groups7.Name = "Groups7"
        Me.Groups7.Size = New System.Drawing.Size(228, 22)
        Me.Groups7.Text = "Find User..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(225, 6)
        '
        'Groups8
        '
        Me.Groups8.Name = "Groups8"
        Me.Groups8.Size = New System.Drawing.Size(228, 22)
        Me.Groups8.Text = "Export as HTML..."
        '
        'Groups12
        '
        Me.Groups12.Name = "Groups12"
        Me.Groups12.Size = New System.Drawing.Size(228, 22)
        Me.Groups12.Text = "Export as CSV..."
        '
        'Groups11
        '
        Me.Groups11.Name = "Groups11"
        Me.Groups11.Size = New System.Drawing.Size(228, 22)
        Me.Groups11.Text = "Properties..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(225, 6)
        '
        'Groups10
        '
        Me.Groups10.Name = "Groups10"
        Me.Groups10.Size = New System.Drawing.Size(228, 22)
        Me.Groups10.Text = "Delete Group"
        '
        'NetworkMenuStrip
        '
        Me.NetworkMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Network1, Me.Network2, Me.Network3})
        Me.NetworkMenuStrip.Name = "NetworkMenuStrip"
        Me.NetworkMenuStrip.Size = New System.Drawing.Size(203, 70)
        '
        'Network1
        '
        Me.Network1.Name = "Network1"
        Me.Network1.Size = New System.Drawing.Size(200, 22)
        Me.Network1.Text = "Discover Domains"
        '
        'Network2
        '
        Me.Network2.Name = "Network2"
        Me.Network2.Size = New System.Drawing.Size(200, 22)
        Me.Network2.Text = "Domain Properties..."
        '
        'Network3
        '
        Me.Network3.Name = "Network3"
        Me.Network3.Size = New System.Drawing.Size(200, 22)
        Me.Network3.Text = "Add Domain..."
        '
        'mnuNetworkPlaces
        '
        Me.mnuNetworkPlaces.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DiscoverNetworksToolStripMenuItem, Me.ToolStripMenuItem8})
        Me.mnuNetworkPlaces.Name = "mnuNetworkPlaces"
        Me.mnuNetworkPlaces.Size = New System.Drawing.Size(182, 48)
        '
        'DiscoverNetworksToolStripMenuItem
        '
        Me.DiscoverNetworksToolStripMenuItem.Name = "DiscoverNetworksToolStripMenuItem"
        Me.DiscoverNetworksToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.DiscoverNetworksToolStripMenuItem.Text = "Discover Networks"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(176, 6)
        '
        'DomainsMenuStrip
        '
        Me.DomainsMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Domain1, Me.Domain2, Me.Domain3, Me.mnuUseActiveDirectory})
        Me.DomainsMenuStrip.Name = "DomainsMenuStrip"
        Me.DomainsMenuStrip.Size = New System.Drawing.Size(203, 92)
        '
        'Domain1
        '
        Me.Domain1.Name = "Domain1"
        Me.Domain1.Size = New System.Drawing.Size(200, 22)
        Me.Domain1.Text = "Get Computers"
        '
        'Domain2
        '
        Me.Domain2.Name = "Domain2"
        Me.Domain2.Size = New System.Drawing.Size(200, 22)
        Me.Domain2.Text = "Stop Import"
        '
        'Domain3
        '
        Me.Domain3.Name = "Domain3"
        Me.Domain3.Size = New System.Drawing.Size(200, 22)
        Me.Domain3.Text = "Delete Domain"
        '
        'mnuUseActiveDirectory
        '
        Me.mnuUseActiveDirectory.Name = "mnuUseActiveDirectory"
        Me.mnuUseActiveDirectory.Size = New System.Drawing.Size(200, 22)
        Me.mnuUseActiveDirectory.Text = "Use Active Directory"
        '
        'mnuBlankClients
        '
        Me.mnuBlankClients.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Blank1, Me.mnuAddComputer})
        Me.mnuBlankClients.Name = "mnuBlankClients"
        Me.mnuBlankClients.Size = New System.Drawing.Size(147, 48)
        '
        'Blank1
        '
        Me.Blank1.Name = "Blank1"
        Me.Blank1.Size = New System.Drawing.Size(144, 22)
        Me.Blank1.Text = "Refresh"
        '
        'mnuAddComputer
        '
        Me.mnuAddComputer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManualEntryToolStripMenuItem, Me.ActiveDirectoryToolStripMenuItem})
        Me.mnuAddComputer.Name = "mnuAddComputer"
        Me.mnuAddComputer.Size = New System.Drawing.Size(144, 22)
        Me.mnuAddComputer.Text = "Add Computer"
        '
        'ManualEntryToolStripMenuItem
        '
        Me.ManualEntryToolStripMenuItem.Name = "ManualEntryToolStripMenuItem"
        Me.ManualEntryToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.ManualEntryToolStripMenuItem.Text = "Manual Entry..."
        '
        'ActiveDirectoryToolStripMenuItem
        '
        Me.ActiveDirectoryToolStripMenuItem.Name = "ActiveDirectoryToolStripMenuItem"
        Me.ActiveDirectoryToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.ActiveDirectoryToolStripMenuItem.Text = "From Active Directory Picker..."
        '
        'TabsMenuStrip
        '
        Me.TabsMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tabs1, Me.Tabs2, Me.Tabs3, Me.Tabs4})
        Me.TabsMenuStrip.Name = "TabsMenuStrip"
        Me.TabsMenuStrip.Size = New System.Drawing.Size(147, 92)
        '
        'Tabs1
        '
        Me.Tabs1.Name = "Tabs1"
        Me.Tabs1.Size = New System.Drawing.Size(144, 22)
        Me.Tabs1.Text = "Full Screen"
        '
        'Tabs2
        '
        Me.Tabs2.Name = "Tabs2"
        Me.Tabs2.Size = New System.Drawing.Size(144, 22)
        Me.Tabs2.Text = "Reconnect"
        '
        'Tabs3
        '
        Me.Tabs3.Name = "Tabs3"
        Me.Tabs3.Size = New System.Drawing.Size(144, 22)
        Me.Tabs3.Text = "Close Tab"
        '
        'Tabs4
        '
        Me.Tabs4.Name = "Tabs4"
        Me.Tabs4.Size = New System.Drawing.Size(144, 22)
        Me.Tabs4.Text = "Smart Sizing"
        '
        'TrayMenu
        '
        Me.TrayMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Task1, Me.Task2, Me.MenuItem18, Me.Task4, Me.MenuItem21, Me.Task3})
        '
        'Task1
        '
        Me.Task1.DefaultItem = True
        Me.Task1.Index = 0
        Me.Task1.Text = "&Restore"
        '
        'Task2
        '
        Me.Task2.Index = 1
        Me.Task2.Text = "&Options..."
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 2
        Me.MenuItem18.Text = "-"
        '
        'Task4
        '
        Me.Task4.Index = 3
        Me.Task4.Text = "&Groups"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 4
        Me.MenuItem21.Text = "-"
        '
        'Task3
        '
        Me.Task3.Index = 5
        Me.Task3.Text = "E&xit"
        '
        'TrayIcon
        '
        Me.TrayIcon.ContextMenu = Me.TrayMenu
        Me.TrayIcon.Icon = CType(resources.GetObject("TrayIcon.Icon"), System.Drawing.Icon)
        Me.TrayIcon.Text = "Network Console"
        '
        'tmrClock
        '
        Me.tmrClock.Interval = 60000
        '
        'GroupsImages
        '
        Me.GroupsImages.ImageStream = CType(resources.GetObject("GroupsImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.GroupsImages.TransparentColor = System.Drawing.Color.Transparent
        Me.GroupsImages.Images.SetKeyName(0, "managedgroups.ico")
        Me.GroupsImages.Images.SetKeyName(1, "group.ico")
        Me.GroupsImages.Images.SetKeyName(2, "networkplaces.ico")
        Me.GroupsImages.Images.SetKeyName(3, "domain.ico")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "online.ico")
        Me.ImageList1.Images.SetKeyName(1, "offline.ico")
        '
        'imgPanel
        '
        Me.imgPanel.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgPanel.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgPanel.TransparentColor = System.Drawing.Color.Transparent
        '
        'TabImages
        '
        Me.TabImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.TabImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.TabImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'TreeClientsImageList
        '
        Me.TreeClientsImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.TreeClientsImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.TreeClientsImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'BackupLarge
        '
        Me.BackupLarge.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.BackupLarge.ImageSize = New System.Drawing.Size(48, 48)
        Me.BackupLarge.TransparentColor = System.Drawing.Color.Transparent
        '
        'BackupSmall
        '
        Me.BackupSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.BackupSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.BackupSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = ""
        '
        'miniToolStrip
        '
        Me.miniToolStrip.AutoSize = False
        Me.miniToolStrip.CanOverflow = False
        Me.miniToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.miniToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.miniToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.miniToolStrip.Name = "miniToolStrip"
        Me.miniToolStrip.Size = New System.Drawing.Size(608, 25)
        Me.miniToolStrip.TabIndex = 0
        '
        'frmMain
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 700)
        Me.Controls.Add(Me.WaitPanel)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.LogPanel)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Console"
        CType(Me.sp1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sp4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SP5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SP6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabsMenuStrip.ResumeLayout(False)
        Me.mnuBlankClients.ResumeLayout(False)
        Me.DomainsMenuStrip.ResumeLayout(False)
        Me.mnuNetworkPlaces.ResumeLayout(False)
        Me.NetworkMenuStrip.ResumeLayout(False)
        Me.GroupsMenuStrip.ResumeLayout(False)
        Me.ClientsMenu.ResumeLayout(False)
        Me.ExpandablePanel1.ResumeLayout(False)
        Me.ExpandablePanel3.ResumeLayout(False)
        Me.tbDeploymentTasks.ResumeLayout(False)
        Me.tbRemoteManagement.ResumeLayout(False)
        Me.tbGeneralTasks.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ngCommonTasks.ResumeLayout(False)
        Me.OutlookNavigator1.ResumeLayout(False)
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ContainerPanel1.ResumeLayout(False)
        Me.ContainerPanel1.PerformLayout()
        Me.TabControlPanel1.ResumeLayout(False)
        Me.TabControlPanel1.PerformLayout()
        Me.RightTab.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.OL_ManagedGroups.ResumeLayout(False)
        Me.ToolBox.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.WaitPanel.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.LogPanel.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
