''' <summary>
''' Imports groups from a groups.xml file of the program's XML storage (an older install's data
''' folder): one section per group with its settings, and beside it &lt;group&gt;.xml with one
''' section per computer (the files clsClientListComputers reads when AccessDb is off). The chosen
''' groups are added through GroupSettings, their settings copied with GroupSettings.SetSetting,
''' and, when ticked, their computers added through ClientSettings. frmMain holds it as
''' ImportFromVNC; it refreshes its lists when the form closes.
''' </summary>
Public Class frmImportWizard

    Private Sub frmImportWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblStatus.Text = "Choose a groups.xml file."
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Using ofd As New OpenFileDialog
            ofd.Title = "Locate groups.xml"
            ofd.Filter = "XML Files|*.xml|All files|*.*"
            ofd.FileName = "groups.xml"
            If ofd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                txtFile.Text = ofd.FileName
                FillGroups()
            End If
        End Using
    End Sub

    Private Sub txtFile_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFile.Leave
        FillGroups()
    End Sub

    ''' <summary>
    ''' Lists the file's groups, all ticked.
    ''' </summary>
    Private Sub FillGroups()
        lstGroups.Items.Clear()
        If Not IO.File.Exists(txtFile.Text) Then
            lblStatus.Text = "The file does not exist."
            Exit Sub
        End If
        Try
            Dim x As New clsXML.Settings("Groups", txtFile.Text)
            For Each g As String In x.GetSectionNames
                If g <> "" Then lstGroups.Items.Add(g, True)
            Next
            lblStatus.Text = lstGroups.Items.Count & " groups found."
        Catch ex As Exception
            DW("frmImportWizard reading " & txtFile.Text & ": " & ex.ToString)
            lblStatus.Text = "The file could not be read: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Key names become column names in the settings classes' SQL, so only plain names pass.
    ''' </summary>
    Private Shared Function IsColumnName(ByVal Key As String) As Boolean
        If Key = "" Then Return False
        For Each c As Char In Key
            If Not (Char.IsLetterOrDigit(c) Or c = "_"c) Then Return False
        Next
        Return True
    End Function

    Private Sub ImportGroup(ByVal Source As clsXML.Settings, ByVal Group As String, ByVal Computers As VNCScanSettings.ClientSettings)
        If Not GroupSettings.GroupExists(Group) Then GroupSettings.AddGroup(Group)
        Dim Settings(,) As String = Source.GetSettingAll(Group)
        For i As Integer = 0 To Settings.GetUpperBound(0)
            If IsColumnName(Settings(i, 0)) And LCase(Settings(i, 0)) <> "groupname" Then
                GroupSettings.SetSetting(Settings(i, 0), Settings(i, 1), Group)
            End If
        Next
        If Not chkComputers.Checked Then Exit Sub
        Dim ComputerFile As String = IO.Path.Combine(IO.Path.GetDirectoryName(txtFile.Text), Group & ".xml")
        If Not IO.File.Exists(ComputerFile) Then Exit Sub
        Dim cx As New clsXML.Settings("Computers", ComputerFile)
        For Each Computer As String In cx.GetSectionNames
            If Computer = "" Then Continue For
            lblStatus.Text = "Adding " & Computer & " to " & Group
            Application.DoEvents()
            If Not Computers.ComputerExists(Computer, Group) Then
                Computers.AddNewComputer(Computer, Group, cx.GetSettingStr(Computer, "IPAddress", ""))
            End If
            Dim cs(,) As String = cx.GetSettingAll(Computer)
            For i As Integer = 0 To cs.GetUpperBound(0)
                Select Case LCase(cs(i, 0))
                    Case "hostname", "groupname", "ipaddress"
                    Case Else
                        If IsColumnName(cs(i, 0)) Then Computers.SetSetting(cs(i, 0), cs(i, 1), Computer, Group)
                End Select
            Next
        Next
    End Sub

    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        If lstGroups.CheckedItems.Count = 0 Then
            MsgBox("Please choose a groups.xml file and tick the groups to import.")
            Exit Sub
        End If
        cmdImport.Enabled = False
        Dim Done As Integer = 0
        Try
            Dim Source As New clsXML.Settings("Groups", txtFile.Text)
            Dim Computers As New VNCScanSettings.ClientSettings
            For Each g As Object In lstGroups.CheckedItems
                lblStatus.Text = "Importing " & CStr(g)
                Application.DoEvents()
                Try
                    ImportGroup(Source, MakeNice(CStr(g)), Computers)
                    Done += 1
                Catch ex As Exception
                    DW("frmImportWizard group " & CStr(g) & ": " & ex.ToString)
                End Try
            Next
        Catch ex As Exception
            DW("frmImportWizard: " & ex.ToString)
        End Try
        lblStatus.Text = Done & " groups imported."
        cmdImport.Enabled = True
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
