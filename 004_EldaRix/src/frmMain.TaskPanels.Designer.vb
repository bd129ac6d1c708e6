Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents ngCommonTasks As PureComponents.ActionSet.Navigators.Items.NavigatorControlGroup
    Friend WithEvents tbGeneralTasks As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents tbDeploymentTasks As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents tbRemoteManagement As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents imgPanel As System.Windows.Forms.ImageList
    Friend WithEvents cmdNewManagedGroup As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdNewComputer1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdNewComputer2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdScanGroup As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdSnapImage As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdPingComputer As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemPanel2 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents cmdConnectVNC As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdConnectRDP As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdMMC As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdReboot As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdConnectSSH As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdEditStartupItemps As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdStartupItems As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdDefaultConnect As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdUpdateDNS As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemPanel3 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents cmdDeployEditor As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdDeployVNC As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdRemoveVNC As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdEnableRDP As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdEditScripts As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdEditCustomCommands As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ExpandablePanel3 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents cmdExecute As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmbScripts As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents cmdExecuteCommand As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmbCommands As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cmdRemoteCommandPrompt As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdPutty As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContainerPanel1 As PureComponents.EntrySet.Controls.ContainerPanel
    Public WithEvents lstClients As ListViewEx.ListViewEx
End Class
