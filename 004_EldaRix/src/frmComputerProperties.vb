Imports Microsoft.Win32
Imports System.ComponentModel
Imports clsSelrolioNetworking
Imports Tulpep.ActiveDirectoryObjectPicker
Imports System.DirectoryServices

Partial Public Class frmComputerProperties

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This is a public field, not a property. Assigning it runs no validation and raises no change
    ''' notification.
    ''' </summary>
    Public ComputerName As String

    ''' <summary>
    ''' A String field, so it holds Nothing until some code assigns it. Any reader must allow for
    ''' that before calling String members on it.
    ''' </summary>
    Private m_MyDataPath As String
    ''' <summary>
    ''' Like m_MyDataPath, this starts as Nothing, not as text.
    ''' </summary>
    Private m_CurrScanName As String
    ''' <summary>
    ''' Raising this with no handler attached does nothing, so listeners are optional.
    ''' </summary>
    Public Event DataError As DataErrorEventHandler

    ''' <summary>
    ''' Dim at class level declares Private fields, visible only inside this class and its other
    ''' partial files.
    ''' </summary>
    Dim LastClicked As Integer

    ''' <summary>
    ''' Integer fields start at 0, so CurrLabelIndex and IconCount both read as 0 before any
    ''' assignment.
    ''' </summary>
    Dim CurrLabelIndex As Integer
    Dim IconCount As Integer

    ''' <summary>
    ''' MyCompany and Myuser start as Nothing, and NewComputer starts as False, until something sets
    ''' them.
    ''' </summary>
    Dim MyCompany As String
    Dim Myuser As String
    Dim NewComputer As Boolean
    ''' <summary>
    ''' Declared without New, so this line constructs nothing. Any value mComputer holds comes from
    ''' a later assignment.
    ''' </summary>
    Dim mComputer As VNCScanSettings.ClientSettings

    ''' <summary>
    ''' Friend makes these controls reachable from any code in the same assembly. WithEvents lets
    ''' methods declared with Handles on a field be attached to it. Assigning a new control to the
    ''' field moves those handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents cmdDNS As System.Windows.Forms.Button
    Friend WithEvents cmdResolveMac As System.Windows.Forms.Button

    Friend WithEvents cmdBrowseForViewer As System.Windows.Forms.Button

    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' StartIP is a private String declared among the controls, and it is Nothing until set.
    ''' </summary>
    Dim StartIP As String
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons that share a parent container uncheck each other when one is checked. So
    ''' whether these options exclude each other depends on which container each button is placed
    ''' in.
    ''' </summary>
    Friend WithEvents chkCommandLine As System.Windows.Forms.RadioButton
    Friend WithEvents chkDefaultSwitches As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Declared as a Button despite its prefix, so it raises Click and has no Checked state to
    ''' read.
    ''' </summary>
    Friend WithEvents chkResolveFromIP As System.Windows.Forms.Button
    Friend WithEvents chkOverrideAction As System.Windows.Forms.RadioButton
    Friend WithEvents chkDefaultAction As System.Windows.Forms.RadioButton
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmbScale As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    ''' <summary>
    ''' These are ordinary TextBox fields. Whether their text is masked depends on properties set
    ''' elsewhere, not on the declaration.
    ''' </summary>
    Friend WithEvents txtmsLoginPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtmsLoginName As System.Windows.Forms.TextBox
    Friend WithEvents chkUseStandardLogin As System.Windows.Forms.RadioButton
    Friend WithEvents chkuseWindowsLogin As System.Windows.Forms.RadioButton
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TextBox, so the port arrives as free text. The control enforces no numeric range, and any
    ''' conversion must handle text that is not a number.
    ''' </summary>
    Friend WithEvents txtRDPPort As System.Windows.Forms.TextBox
    Friend WithEvents tpBackgroundScanning As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Each CheckBox exposes a Boolean Checked property. A CheckBox also has a third Indeterminate
    ''' state, used only when ThreeState is enabled.
    ''' </summary>
    Friend WithEvents chkNoBackgroundScans As System.Windows.Forms.CheckBox
    Friend WithEvents grpBgScans As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbScripts As System.Windows.Forms.ComboBox
    Friend WithEvents chkOnlineScript As System.Windows.Forms.CheckBox
    Friend WithEvents chkConnectOnUp As System.Windows.Forms.CheckBox
    Friend WithEvents chkOnlineEmail As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents chkOfflineEmail As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents chkPing As System.Windows.Forms.CheckBox
    Friend WithEvents chkRDP As System.Windows.Forms.CheckBox
    Friend WithEvents chkVNC As System.Windows.Forms.CheckBox
    Friend WithEvents chkInheritbgScans As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A ComboBox's Text can differ from its SelectedItem when its DropDownStyle lets the user
    ''' type, so code reading a choice must use the one that matches the style.
    ''' </summary>
    Friend WithEvents cmbCommands As System.Windows.Forms.ComboBox
    Friend WithEvents chkRunCommand As System.Windows.Forms.CheckBox
    Friend WithEvents chkNLA As System.Windows.Forms.CheckBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cmbDSM As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' IP1 and txtWinUserName come from third-party control libraries rather than Windows Forms, so
    ''' their behavior is defined by those libraries.
    ''' </summary>
    Friend WithEvents IP1 As DevComponents.Editors.IpAddressInput
    Friend WithEvents txtWinUserName As NCI.Windows.Controls.PromptedTextBox
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' As with DataError, RaiseEvent with no subscribers is a no-op.
    ''' </summary>
    Public Event RefreshLists As RefreshListsEventHandler
    ''' <summary>
    ''' _Icons starts as False until assigned.
    ''' </summary>
    Dim _Icons As Boolean
    ''' <summary>
    ''' Container for designer-created components that must be disposed along with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Being Button fields, cmdOK and cmdCancel only close the form with a result if a DialogResult
    ''' is set on them or the form's AcceptButton and CancelButton point at them.
    ''' </summary>
    Friend WithEvents cmdCancel As Button
    Friend WithEvents cmdOK As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtHostName As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TabControlEX1 As TabControl
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents txtMAC As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txtCommandLine As TextBox
    Friend WithEvents lblResolution As Label
    ''' <summary>
    ''' A TrackBar's Value is an Integer kept between Minimum and Maximum. Setting it outside that
    ''' range throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents TrackBar1 As TrackBar
    Friend WithEvents MonitorPic As PictureBox
    Friend WithEvents chkFullScreen As CheckBox
    Friend WithEvents chkCompression As CheckBox
    Friend WithEvents chkCacheBitmaps As CheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents txtRDPPassword As TextBox
    Friend WithEvents txtRDPLogin As TextBox
    Friend WithEvents chkOverrideTS As CheckBox
    Friend WithEvents grpRDP As GroupBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents txtWinPassword As TextBox
    Friend WithEvents tbNetwork As TabPage
    Friend WithEvents tbVNC As TabPage
    Friend WithEvents tbTerminal As TabPage
    Friend WithEvents tbWindows As TabPage
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents txtPortNumber As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents GroupBox12 As GroupBox
    Friend WithEvents tbLog As TabPage
    ''' <summary>
    ''' In a ListView, subitem text appears under columns only in Details view, and only for columns
    ''' added to that list's Columns collection.
    ''' </summary>
    Friend WithEvents lstLog As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents ColumnHeader4 As ColumnHeader
    Friend WithEvents cmdNewEntry As Button
    Friend WithEvents lstMaintLogs As ListView
    Friend WithEvents ColumnHeader5 As ColumnHeader
    Friend WithEvents ColumnHeader6 As ColumnHeader
    Friend WithEvents ColumnHeader7 As ColumnHeader
    ''' <summary>
    ''' A ListView shows item images only when its image list property refers to an ImageList and
    ''' each item's index or key exists in that list.
    ''' </summary>
    Friend WithEvents imgMaintLogs As ImageList
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents imgConnectLogs As ImageList
    Friend WithEvents tbMaintenanceLogs As TabPage
    Friend WithEvents cmbLaunchAction As ComboBox
    Friend WithEvents GroupBox13 As GroupBox
    Friend WithEvents Label11 As Label
    Friend WithEvents lblTSDetected As Label
    Friend WithEvents lstEnableStatus As ListBox
    Friend WithEvents cmdEnableTS As Button
    Friend WithEvents cmbencryption As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents GroupBox15 As GroupBox
    Friend WithEvents Label13 As Label
    Friend WithEvents lblPreview As Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal and must lie between Minimum and Maximum, or assigning it
    ''' throws ArgumentOutOfRangeException. Code that needs an Integer has to convert it, and that
    ''' conversion rounds any fraction.
    ''' </summary>
    Friend WithEvents txtIconNumber As NumericUpDown
    Friend WithEvents txtViewerPath As TextBox
    Friend WithEvents tbInventory As TabPage
    Friend WithEvents Label16 As Label
    Friend WithEvents GroupBox16 As GroupBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents txtLocation As TextBox
    ''' <summary>
    ''' A TextBox, so the purchase date is plain text that the control itself neither parses nor
    ''' validates.
    ''' </summary>
    Friend WithEvents txtPurchaseDate As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents txtEmail As TextBox
    Friend WithEvents GroupBox17 As GroupBox
    Friend WithEvents txtFullName As TextBox
    ''' <summary>
    ''' cmbCompany and cmbUserName are ComboBoxes, so the same Text versus SelectedItem distinction
    ''' applies when reading the chosen company or user.
    ''' </summary>
    Friend WithEvents cmbCompany As ComboBox
    Friend WithEvents Label20 As Label
    Friend WithEvents cmbUserName As ComboBox
    Friend WithEvents Label21 As Label
    Friend WithEvents GroupBox18 As GroupBox
    Friend WithEvents txtTelephone As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents cmdEdit As Button
    ''' <summary>
    ''' chkConsole and chkUseIP are independent CheckBoxes, so either, both or neither can be
    ''' checked at once.
    ''' </summary>
    Friend WithEvents chkConsole As CheckBox
    Friend WithEvents chkUseIP As CheckBox
    ''' <summary>
    ''' The print and delete buttons do nothing by themselves. Their effect comes entirely from
    ''' Click handlers attached through WithEvents.
    ''' </summary>
    Friend WithEvents cmdPrintList As Button
    Friend WithEvents cmdPrintConnectionLogs As Button
    Friend WithEvents cmdDeleteEntry As Button

    ''' <summary>
    ''' Declare binds to vp.dll only on the first call, so a missing DLL or entry point throws at
    ''' that call rather than when the form loads. Ansi marshals the Char array and the returned
    ''' String as single-byte text in the current code page. Characters outside that code page do
    ''' not survive the round trip.
    ''' </summary>
    Private Declare Ansi Function vncEncryptPasswd Lib "vp.dll" (ByVal encryptedPasswd() As Byte, ByVal _passwd() As Char) As String

    ''' <summary>
    ''' The parameter is one Char passed by value, which Ansi marshals as a single byte. This
    ''' function is also resolved from vp.dll on its first call.
    ''' </summary>
    Private Declare Ansi Function vncDecryptPasswd Lib "vp.dll" (ByVal encryptedPasswd As Char) As String


End Class
