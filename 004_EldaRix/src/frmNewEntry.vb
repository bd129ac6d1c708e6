''' <summary>
''' Adds a maintenance-log entry for one or more computers of a group, or edits one entry
''' (EditEntry). With UseDb (AccessDb, unless the caller turns it off) the entries are
''' tblMaintenance rows through MaintLog (clsMaintLog); otherwise sections of
''' &lt;computer&gt;_maint.xml through VNCScanSettings.MaintenanceLogs, as frmLogViewer lists them.
''' </summary>
Public Class frmNewEntry

    Private Computers As New List(Of String)
    Private MyGroup As String
    ' The entry being edited: a tblMaintenance ID, or the section name in the XML file; "" for new.
    Private EntryID As String = ""
    Friend UseDb As Boolean = AccessDb

    Public Sub New(ByVal ComputerName As String, ByVal GroupName As String)
        InitializeComponent()
        If ComputerName <> "" Then Computers.Add(ComputerName)
        Init(GroupName)
    End Sub

    ''' <summary>
    ''' One entry, the same text, for each of the computers.
    ''' </summary>
    Public Sub New(ByVal ComputerNames As ArrayList, ByVal GroupName As String)
        InitializeComponent()
        For Each c As Object In ComputerNames
            If CStr(c) <> "" Then Computers.Add(CStr(c))
        Next
        Init(GroupName)
    End Sub

    Private Sub Init(ByVal GroupName As String)
        MyGroup = GroupName
        lblComputer.Text = "Computer: " & String.Join(", ", Computers.ToArray)
        txtDate.Text = Now.ToString
        txtUser.Text = Environment.UserName
    End Sub

    Private Function Log() As clsMaintLog
        If MaintLog Is Nothing Then MaintLog = New clsMaintLog
        Return MaintLog
    End Function

    ''' <summary>
    ''' Loads an existing entry of the (first) computer to change it.
    ''' </summary>
    Public Sub EditEntry(ByVal ID As String)
        EntryID = ID
        Me.Text = "Edit Maintenance Entry"
        Try
            If UseDb Then
                Dim ml As clsMaintLog.MaintLog = Log.GetLog(ID)
                txtDate.Text = ml.MaintDate
                txtUser.Text = ml.User
                txtSubject.Text = ml.Subject
                txtData.Text = ml.Data
            Else
                Dim x As New clsXML.Settings("Maint", XmlFile(Computers(0)))
                txtDate.Text = ID
                txtUser.Text = x.GetSettingStr(ID, "User", "")
                txtSubject.Text = x.GetSettingStr(ID, "Subject", "")
                txtData.Text = x.GetSettingStr(ID, "Data", "")
            End If
        Catch ex As Exception
            DW("frmNewEntry.EditEntry " & ID & ": " & ex.ToString)
        End Try
    End Sub

    Private Function XmlFile(ByVal Computer As String) As String
        Return GetClientsPath() & "\" & Computer & "_maint.xml"
    End Function

    Private Sub SaveEntry()
        For Each Computer As String In Computers
            If UseDb Then
                Dim ml As New clsMaintLog.MaintLog
                ml.ID = EntryID
                ml.MaintDate = If(EntryID = "", Now.ToString, txtDate.Text)
                ml.User = txtUser.Text
                ml.Subject = txtSubject.Text
                ml.Data = txtData.Text
                ml.strSource = Environment.MachineName
                ml.ComputerName = Computer
                ml.Group = MyGroup
                If EntryID = "" Then
                    Log.AddLog(ml)
                Else
                    Log.ModifyLog(ml)
                End If
            ElseIf EntryID = "" Then
                Dim m As New VNCScanSettings.MaintenanceLogs(Computer)
                m.AddLog(Computer, txtSubject.Text, txtData.Text)
            Else
                Dim x As New clsXML.Settings("Maint", XmlFile(Computer))
                x.SaveSettingStr(EntryID, "Subject", MakeNice(txtSubject.Text))
                x.SaveSettingStr(EntryID, "Data", txtData.Text)
            End If
        Next
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If txtSubject.Text = "" And txtData.Text = "" Then
            MsgBox("Please enter a subject or some text for the entry.")
            Exit Sub
        End If
        Try
            SaveEntry()
        Catch ex As Exception
            DW("frmNewEntry save: " & ex.ToString)
            MsgBox("The entry could not be saved: " & ex.Message)
            Exit Sub
        End Try
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
