''' <summary>
''' The hosts that scans of one group skip. They are kept as the keys of the Excludes section of
''' the group's word-filter file (GetClientsPath()\&lt;group&gt;wf.xml), where
''' clsGroupSettings.strReadExceptions reads them.
''' </summary>
Public Class frmIgnoreList

    Private GroupName As String
    Private Excludes As clsXML.Settings

    Public Sub New(ByVal _GroupName As String)
        InitializeComponent()
        GroupName = _GroupName
        Me.Text = "Ignore list for " & GroupName
        Try
            Excludes = New clsXML.Settings("Settings", GetClientsPath() & "\" & GroupName & "wf.xml")
            Dim all As String(,) = Excludes.GetSettingAll("Excludes")
            For a As Integer = 0 To UBound(all, 1)
                If all(a, 0) <> "" Then lstIgnored.Items.Add(all(a, 0))
            Next
        Catch ex As Exception
            DW("Reading the ignore list of " & GroupName & ": " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the given hosts to the list and stores them at once. Empty entries are skipped.
    ''' </summary>
    Public Sub AddComputers(ByVal Computers() As String)
        Try
            For Each c As String In Computers
                If c <> "" AndAlso Not lstIgnored.Items.Contains(c) Then
                    lstIgnored.Items.Add(c)
                    Excludes.SaveSettingStr("Excludes", c, c)
                End If
            Next
            Excludes.SaveDocument()
        Catch ex As Exception
            DW("Adding to the ignore list of " & GroupName & ": " & ex.ToString)
        End Try
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        If Trim(txtHost.Text) <> "" Then
            AddComputers(New String() {Trim(txtHost.Text)})
            txtHost.Text = ""
        End If
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Try
            While lstIgnored.SelectedItems.Count > 0
                Excludes.DeleteKey("Excludes", lstIgnored.SelectedItems(0))
                lstIgnored.Items.Remove(lstIgnored.SelectedItems(0))
            End While
            Excludes.SaveDocument()
        Catch ex As Exception
            DW("Removing from the ignore list of " & GroupName & ": " & ex.ToString)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
