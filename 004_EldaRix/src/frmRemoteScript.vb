' Provides a form for building a remote script job: the user picks a script type, edits the script
' text, lists extra files, adds OS-version or processor conditions and sets run options. SaveJob
' writes all of this into a job folder named after the job, under ScriptsRoot. The folder holds a
' script file and a script.xml whose settings go through clsXML.Settings. EditJob reads such a
' script.xml back into the same controls, so a saved job can be reopened. Both methods depend on
' the script-type list holding the .cmd, .vbs, .kix, .au3 and .ps1 entries at indexes 0 to 4, in
' that order.
Imports System.IO
Imports System.Collections.Generic
Imports System
Imports Microsoft.Win32
Imports DevComponents.DotNetBar
Imports clsSelrolioNetworking.clsSelrolioNetworking
Imports System.Management
Public Class frmRemoteScript
    Dim MyHost As String
    Dim MyHosts() As String
    Dim mComputer As String
    Dim mPortNum As String
    Dim mMessage As String
    Dim myKey As String
    ''' <summary>
    ''' Maps OS display names to version numbers. Values repeat (5.2 is both Windows XP 64bit and
    ''' Server 2003), so only a lookup by name gives a single answer.
    ''' </summary>
    Dim OSVersions As Dictionary(Of String, String)
    Private IsEdit As Boolean
    ''' <summary>
    ''' Declared WithEvents so dlgCondition_ReturnCondition receives the dialog's event. Each Add
    ''' Condition click assigns a new instance, which moves the handler to the newest dialog.
    ''' </summary>
    Private WithEvents dlgCondition As frmAddScriptCondition
    Private Structure JobData
        Dim Command As String
        Dim Args As String
        Dim UserName As String
        Dim Password As String
    End Structure
    ''' <summary>
    ''' FillOSVersions only builds a dictionary and can run before InitializeComponent.
    ''' FillExtensions must run after it, because it fills cmbScriptType, which InitializeComponent
    ''' creates.
    ''' </summary>
    Public Sub New(ForEdit As Boolean)
        IsEdit = ForEdit
        FillOSVersions()
        InitializeComponent()
        FillExtensions()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Private Sub frmRemoteScript_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub
    Private Sub FillExtensions()
        ' The order of these five entries sets the meaning of SelectedIndex 0 to 4 in EditJob and
        ' SaveJob. Inserting or reordering entries here changes which file name and command a job
        ' is saved with.
        Dim collItems As ComboBox.ObjectCollection = Me.cmbScriptType.Items
        collItems.Add("Windows CMD Shell")
        collItems.Add("Visual Basic Script")
        collItems.Add("KiX Script")
        collItems.Add("AutoIT Script")
        collItems.Add("PowerShell")
        ' A new job starts as a CMD script, so SaveJob has a selected type even if the user never
        ' opens the list.
        Me.cmbScriptType.SelectedIndex = 0
    End Sub
    Public Sub Setup(ByVal Hostnames() As String)
        Me.Show()
        ' The host list is stored after the form is shown, and only as a reference to the caller's
        ' array.
        MyHosts = Hostnames
        Me.Text = "VNCScan - Execute Script Remotely"
    End Sub
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    Private Sub cmdSaveFile_Click(sender As Object, e As EventArgs)
        ' The save dialog's OpenFile supplies the stream, so the chosen file is created or
        ' overwritten with the editor text.
        If dlgSave.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim filename As String = dlgSave.FileName
            Dim sw As New StreamWriter(dlgSave.OpenFile)
            sw.Write(txtScript.Text)
            sw.Close()
        End If
    End Sub
    Private Sub mnuCopy_Click(sender As Object, e As EventArgs) Handles mnuCopy.Click
        txtScript.Copy()
    End Sub
    Private Sub mnuPaste_Click(sender As Object, e As EventArgs) Handles mnuPaste.Click
        ' Any exception from Paste is swallowed, so a failed paste leaves the text as it was.
        Try
            txtScript.Paste()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub mnuSelectAll_Click(sender As Object, e As EventArgs) Handles mnuSelectAll.Click
        txtScript.SelectAll()
    End Sub
    Private Sub mnuCut_Click(sender As Object, e As EventArgs) Handles mnuCut.Click
        txtScript.Cut()
    End Sub
    Private Sub ContextMenu1_Popup(sender As Object, e As EventArgs) Handles ContextMenu1.Popup
        ' CanUndo is checked each time the menu opens, so Undo is enabled only when the text box
        ' has something to undo.
        mnuUndo.Enabled = txtScript.CanUndo
    End Sub
    ''' <summary>
    ''' Whatever its name suggests, this loads a chosen script file into the editor, the same way
    ''' mnuLoadScript_Click does.
    ''' </summary>
    Private Sub tskSaveScript_Click(sender As Object, e As EventArgs)
        If dlgOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If System.IO.File.Exists(dlgOpen.FileName) Then
                txtScript.Text = ""
                Dim sr As New StreamReader(dlgOpen.OpenFile())
                txtScript.Text = sr.ReadToEnd
                sr.Close()
            End If
        End If
    End Sub
    Private Sub TaskItem1_Click(sender As Object, e As EventArgs)
        If dlgSave.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim filename As String = dlgSave.FileName
            Dim sw As New StreamWriter(dlgSave.OpenFile)
            sw.Write(txtScript.Text)
            sw.Close()
        End If
    End Sub
    Private Sub mnuLoadScript_Click(sender As Object, e As EventArgs) Handles mnuLoadScript.Click
        If dlgOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            If System.IO.File.Exists(dlgOpen.FileName) Then
                txtScript.Text = ""
                Dim sr As New StreamReader(dlgOpen.OpenFile())
                txtScript.Text = sr.ReadToEnd
                sr.Close()
            End If
        End If
    End Sub
    Private Sub mnuSaveScript_Click(sender As Object, e As EventArgs) Handles mnuSaveScript.Click
        If dlgSave.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim filename As String = dlgSave.FileName
            Dim sw As New StreamWriter(dlgSave.OpenFile)
            sw.Write(txtScript.Text)
            sw.Close()
        End If
    End Sub
    ''' <summary>
    ''' Fills the controls from a job's script.xml. The job name and folder come from the XML file's
    ''' parent directory, so the file must sit inside its job folder. For example,
    ''' C:\Jobs\Backup\script.xml gives the name Backup and the folder C:\Jobs\Backup. Most settings
    ''' are read in their own Try, so one bad value does not stop the rest from loading.
    ''' </summary>
    Sub EditJob(ByVal XMLFile As String)
        Dim JobDir As String
        Dim srScriptFile As StreamReader
        If IO.File.Exists(XMLFile) Then
            Dim JobName As String
            Dim di As DirectoryInfo
            Try
                ' DirectoryInfo is built on the file path only to reach Parent, which is the
                ' folder that contains script.xml.
                di = New DirectoryInfo(XMLFile)
                JobName = di.Parent.Name
                JobDir = di.Parent.FullName
                txtJobName.Text = JobName
            Catch ex As Exception
                DW(ex.ToString)
            End Try
            Dim ScriptSettings As New clsXML.Settings("Jobs", XMLFile)
            Dim ScriptFile As String = ScriptSettings.GetSettingStr("Job", "ScriptPath", "")
            txtNotes.Text = ScriptSettings.GetSettingStr("Job", "notes", "")
            ' Only the last four characters of the stored ScriptPath, lowercased, choose the type.
            ' The script path is then rebuilt inside JobDir, so a job folder that was moved still
            ' finds its script. For example, a stored D:\old\Backup\script.PS1 gives ".ps1", index
            ' 4, and JobDir\script.ps1. Any other ending keeps the stored path and the current
            ' selection.
            Select Case Microsoft.VisualBasic.Strings.Right(LCase(ScriptFile), 4)
                Case ".cmd"
                    Me.cmbScriptType.SelectedIndex = 0
                    ScriptFile = JobDir & "\script.cmd"
                Case ".vbs"
                    Me.cmbScriptType.SelectedIndex = 1
                    ScriptFile = JobDir & "\script.vbs"
                Case ".kix"
                    Me.cmbScriptType.SelectedIndex = 2
                    ScriptFile = JobDir & "\script.kix"
                Case ".au3"
                    Me.cmbScriptType.SelectedIndex = 3
                    ScriptFile = JobDir & "\script.au3"
                Case ".ps1"
                    Me.cmbScriptType.SelectedIndex = 4
                    ScriptFile = JobDir & "\script.ps1"
            End Select
            Try
                If IO.File.Exists(ScriptFile) Then
                    srScriptFile = New StreamReader(ScriptFile)
                    txtScript.Text = srScriptFile.ReadToEnd
                End If
            Catch ex As Exception
                DW(ex.ToString)
            End Try
            Try
                srScriptFile.Close()
            Catch ex As Exception
                DW(ex.ToString)
            End Try
            Try
                ' The flags were saved as CStr of a Boolean, so "True" or "False" convert back
                ' here. Any other text throws, is caught, and leaves the checkbox as it was.
                Me.chkInteract.Checked = CBool(ScriptSettings.GetSettingStr("Job", "Interactive", "False"))
            Catch ex As Exception
                DW(ex.ToString)
            End Try
            Try
                Me.chkUseSystemAcct.Checked = CBool(ScriptSettings.GetSettingStr("Job", "UseSystemAccount", "False"))
            Catch ex As Exception

            End Try
            Try
                Me.chkShowWindow.Checked = CBool(ScriptSettings.GetSettingStr("Job", "showwindow", "False"))
            Catch ex As Exception
                DW(ex.ToString)
            End Try
            Try
                Me.chkShowEditor.Checked = CBool(ScriptSettings.GetSettingStr("Job", "showeditor", "False"))
            Catch ex As Exception

            End Try
            Try
                ' The value is the comma-joined list SaveJob writes. Empty pieces are skipped, so
                ' an empty or missing setting adds no rows.
                Dim OSVersionList() As String = Split(ScriptSettings.GetSettingStr("Job", "osversion", ""), ",")
                For Each v As String In OSVersionList
                    If v <> "" Then
                        Dim item As ListViewItem = New ListViewItem
                        item.Text = "OS Version"
                        item.SubItems.Add(v)
                        lstConditions.Items.Add(item)
                    End If
                Next
            Catch ex As Exception

            End Try
            Try
                Dim Processors() As String = Split(ScriptSettings.GetSettingStr("Job", "processor", ""), ",")
                For Each p As String In Processors
                    If p <> "" Then
                        Dim item As ListViewItem = New ListViewItem
                        item.Text = "Processor"
                        item.SubItems.Add(p)
                        lstConditions.Items.Add(item)
                    End If
                Next
            Catch ex As Exception

            End Try
            Try
                ' Unlike the other flags, copylocal defaults to True when the setting is absent.
                Me.chkCopyLocal.Checked = CBool(ScriptSettings.GetSettingStr("Job", "copylocal", "True"))
            Catch ex As Exception

            End Try
            ' Column 1 of each row holds the saved file path. A row that cannot be read that way
            ' is skipped by the inner Try.
            Dim tblFiles(,) As String = ScriptSettings.GetSettingAll("Files")
            lstFiles.Items.Clear()
            Try
                If tblFiles.GetLength(0) > 0 Then
                    For i As Integer = 0 To tblFiles.GetUpperBound(0)
                        Try
                            lstFiles.Items.Add(tblFiles(i, 1))
                        Catch
                        End Try
                    Next
                End If
            Catch ex As Exception
                DW(ex.ToString)
            End Try
        End If
    End Sub


    Private Sub cmdSaveJob_Click(sender As Object, e As EventArgs)
        SaveJob()
    End Sub
    ''' <summary>
    ''' Multiple files may be picked. A path already in the list, compared as an exact string, is
    ''' not added a second time.
    ''' </summary>
    Private Sub cmdAddFile_Click(sender As Object, e As EventArgs) Handles cmdAddFile.Click
        dlgFindFiles.ValidateNames = True
        dlgFindFiles.Multiselect = True
        dlgFindFiles.ShowDialog()
        Dim tblFiles() As String = dlgFindFiles.FileNames
        If tblFiles.GetLength(0) > 0 Then
            For i As Integer = 0 To UBound(tblFiles)
                If Not lstFiles.Items.Contains(tblFiles(i)) Then
                    lstFiles.Items.Add(tblFiles(i))
                End If
            Next
        End If
    End Sub

    Private Sub cmdRemoveFiles_Click(sender As Object, e As EventArgs) Handles cmdRemoveFiles.Click
        If lstFiles.SelectedItems.Count > 0 Then
            ' Removal goes from the highest selected position down, so removing one item does not
            ' shift the items still to be removed. With items 1 and 3 selected, item 3 goes first
            ' and then item 1.
            For i As Integer = lstFiles.SelectedIndices.Count - 1 To 0 Step -1
                lstFiles.Items.RemoveAt(lstFiles.SelectedIndices(i))
            Next
        End If
    End Sub
    Private Sub cmdinsertVariable_Click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Creates the folder ScriptsRoot\&lt;job name&gt;, writes the script file into it, and stores
    ''' the settings that EditJob reads back in script.xml there. Errors while creating the folders
    ''' are swallowed, so any failure shows up at the later writes.
    ''' </summary>
    Private Sub SaveJob()
        ' Single quotes are stripped from the folder name, so "it's daily" becomes "its daily".
        Dim sFilename As String = Replace(txtJobName.Text, "'", "")
        Dim ScriptBaseDir As String = ScriptsRoot
        Dim ScriptDir As String = ScriptBaseDir & "\" & sFilename
        Dim XMLPath As String = ScriptDir & "\script.xml"
        Try
            If Not Directory.Exists(ScriptBaseDir) Then
                Directory.CreateDirectory(ScriptBaseDir)
            End If
        Catch ex As Exception
        End Try
        Try
            If Not Directory.Exists(ScriptDir) Then
                Directory.CreateDirectory(ScriptDir)
            End If
        Catch ex As Exception
        End Try
        Dim ScriptSettings As New clsXML.Settings("Jobs", XMLPath)
        Dim sjobFile As String
        Dim sCMD As String
        ' Every Command points at %SYSTEMDRIVE%\temp\vncscan on the target. Only the VBScript
        ' command adds an interpreter (cscript); the other types store the bare script path.
        Select Case cmbScriptType.SelectedIndex
            Case 0
                sjobFile = "script.cmd"
                sCMD = "%SYSTEMDRIVE%\temp\vncscan\" & sjobFile
            Case 1
                sjobFile = "script.vbs"
                sCMD = "cscript %SYSTEMDRIVE%\temp\vncscan\" & sjobFile
            Case 2
                sjobFile = "script.kix"
                sCMD = "%SYSTEMDRIVE%\temp\vncscan\" & sjobFile
            Case 3
                sjobFile = "script.au3"
                sCMD = "%SYSTEMDRIVE%\temp\vncscan\" & sjobFile
            Case 4
                sjobFile = "script.ps1"
                sCMD = "%SYSTEMDRIVE%\temp\vncscan\" & sjobFile
        End Select
        ScriptSettings.SaveSettingStr("Job", "Command", sCMD)
        Try
            ScriptSettings.SaveSettingStr("Job", "showwindow", CStr(chkShowWindow.Checked))
        Catch ex As Exception
            DW("Could not save 'showwindow' because of error: " & ex.ToString)
        End Try
        Try
            ScriptSettings.SaveSettingStr("Job", "UseSystemAccount", CStr(chkUseSystemAcct.Checked))
        Catch ex As Exception

        End Try
        ' The full local path is stored, but EditJob uses only its extension and rebuilds the path
        ' from the job folder.
        ScriptSettings.SaveSettingStr("Job", "ScriptPath", ScriptDir & "\" & sjobFile)
        Dim sw As StreamWriter
        Try
            sw = New StreamWriter(ScriptDir & "\" & sjobFile)
            ' A CMD script whose first line is not exactly %SYSTEMDRIVE% gets two lines added at
            ' the start, so it switches to the system drive and to \temp\vncscan, the folder its
            ' Command runs from. A job reloaded by EditJob already starts with that line, so
            ' saving it again does not add the lines a second time.
            If cmbScriptType.SelectedIndex = 0 Then
                If txtScript.Lines(0) <> "%SYSTEMDRIVE%" Then
                    sw.WriteLine("%SYSTEMDRIVE%")
                    sw.WriteLine("cd \temp\vncscan")
                End If
            End If
            For i As Integer = 0 To txtScript.Lines.GetUpperBound(0)
                sw.WriteLine(txtScript.Lines(i))
            Next
        Catch ex As Exception When TypeOf ex Is IOException Or TypeOf ex Is UnauthorizedAccessException
            MsgBox("The script file could not be written: " & ex.Message, MsgBoxStyle.Exclamation)
        Catch ex As Exception
            ex.ToString()
        End Try
        Try
            ' Close has its own Try because sw is left unset when the StreamWriter constructor
            ' fails.
            sw.Close()
        Catch ex As Exception
            ex.ToString()
        End Try
        ScriptSettings.SaveSettingStr("Job", "Interactive", CStr(chkInteract.Checked))
        ScriptSettings.SaveSettingStr("Job", "copylocal", CStr(chkCopyLocal.Checked))
        ScriptSettings.SaveSettingStr("Job", "notes", txtNotes.Text)
        Try
            ScriptSettings.SaveSettingStr("Job", "showwindow", chkShowWindow.Checked.ToString)
            ScriptSettings.SaveSettingStr("Job", "showeditor", chkShowEditor.Checked.ToString)
        Catch ex As Exception
            DW(ex.ToString)
        End Try
        'get conditions
        Dim OSVersionList As String
        Dim Processors As String
        OSVersionList = ""
        Processors = ""
        Try
            ' Rows are grouped by type, matched without regard to case, and each group's values
            ' are joined with commas. Two OS rows holding 6.1 and 6.2 give osversion "6.1,6.2". If
            ' the loop fails, both settings are saved empty.
            For Each item As ListViewItem In lstConditions.Items
                If LCase(item.Text) = "os version" Then
                    If OSVersionList <> "" Then
                        OSVersionList &= ","
                    End If
                    OSVersionList &= item.SubItems(1).Text
                End If
                If LCase(item.Text) = "processor" Then
                    If Processors <> "" Then
                        Processors &= ","
                    End If
                    Processors &= item.SubItems(1).Text
                End If
            Next
            ScriptSettings.SaveSettingStr("Job", "osversion", OSVersionList)
            ScriptSettings.SaveSettingStr("Job", "processor", Processors)
        Catch ex As Exception
            ScriptSettings.SaveSettingStr("Job", "osversion", "")
            ScriptSettings.SaveSettingStr("Job", "processor", "")
        End Try
        'end getting conditions

        Dim iFileCount As Integer
        Dim copyLocal As Boolean


        iFileCount = lstFiles.Items.Count
        copyLocal = chkCopyLocal.Checked
        If iFileCount > 0 Then
            For i As Integer = 0 To iFileCount - 1
                ' A listed path that no longer exists is skipped without writing a key. Keys are
                ' still the list position, so they can have gaps: with the middle of three files
                ' missing, only keys 0 and 2 are written.
                If IO.File.Exists(CStr(lstFiles.Items(i))) Then
                    Dim sFileDestination As String
                    Try
                        ' With copyLocal set, the file is copied into the job folder and
                        ' overwrites any file of the same name, unless it already is that copy. Two
                        ' sources that share a name end up as one file, and both keys point to it.
                        If copyLocal = True Then
                            Dim fiX As New IO.FileInfo(CStr(lstFiles.Items(i)))
                            sFileDestination = ScriptDir & "\" & fiX.Name
                            Try
                                If CStr(lstFiles.Items(i)) <> sFileDestination Then System.IO.File.Copy(CStr(lstFiles.Items(i)), sFileDestination, True)
                            Catch ex As Exception
                            End Try
                        Else
                            ' Without copyLocal, the job refers to the file where it already is.
                            sFileDestination = CStr(lstFiles.Items(i))
                        End If
                    Catch ex As Exception
                    End Try
                    ScriptSettings.SaveSettingStr("Files", CStr(i), sFileDestination)
                End If
            Next
        End If
    End Sub
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        SaveJob()
    End Sub
    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        SaveJob()
        ' The form is disposed right after saving, which also closes it.
        Me.Dispose()
    End Sub
    Private Sub FillOSVersions()
        OSVersions = New Dictionary(Of String, String)
        OSVersions.Add("Windows 2000", "5.0")
        OSVersions.Add("Windows XP", "5.1")
        OSVersions.Add("Windows XP 64bit", "5.2")
        OSVersions.Add("Windows Vista", "6.0")
        OSVersions.Add("Windows 7", "6.1")
        OSVersions.Add("Windows 8", "6.2")
        OSVersions.Add("Windows 8.1", "6.3")
        OSVersions.Add("Server 2003", "5.2")
        OSVersions.Add("Server 2008", "6.0")
        OSVersions.Add("Server 2008 r2", "6.1")
        OSVersions.Add("Server 2012", "6.2")
        OSVersions.Add("Server 2012 r2", "6.3")
    End Sub
    Private Sub cmdAddCondition_Click(sender As Object, e As EventArgs) Handles cmdAddCondition.Click
        ' Each click opens a new non-modal dialog. Its answer comes back through ReturnCondition,
        ' not as a return value.
        dlgCondition = New frmAddScriptCondition
        dlgCondition.Show()

    End Sub
    Private Sub cmdRemoveCondition_Click(sender As Object, e As EventArgs) Handles cmdRemoveCondition.Click
        Try
            ' Only the first selected row is removed. With nothing selected, the exception is
            ' swallowed and the list is unchanged.
            lstConditions.Items.RemoveAt(lstConditions.SelectedItems(0).Index)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub lstConditions_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstConditions.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Reads the "condition" and "value" entries from the dialog. A row that matches both texts
    ''' exactly is treated as a duplicate and ignored. Otherwise a row is added, and SaveJob later
    ''' compares its first column, ignoring case, with "os version" and "processor".
    ''' </summary>
    Private Sub dlgCondition_ReturnCondition(ByRef Condition As Dictionary(Of String, String)) Handles dlgCondition.ReturnCondition
        Dim sCondition As String = Condition.Item("condition")
        Dim sValue As String = Condition.Item("value")
        Try
            For Each li As ListViewItem In lstConditions.Items
                If li.SubItems(0).Text = sCondition And li.SubItems(1).Text = sValue Then
                    'duplicate condition exists.  Do nothing
                    Exit Sub
                End If
            Next
        Catch ex As Exception

        End Try
        Dim item As New ListViewItem

        item.Text = sCondition
        item.SubItems.Add(sValue)
        lstConditions.Items.Add(item)
    End Sub
End Class
