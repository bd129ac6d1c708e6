Imports System.DirectoryServices
Imports System.Threading
Imports System.Timers
Imports ActiproSoftware.Wizard
Imports Cjwdev.ActiveDirectory.Dialogs
Imports System.Net


Public Class frmImportAD

    Dim DomainName As String
    Dim Cancel As Boolean

    Private WithEvents Flasher As System.Timers.Timer

    Dim GroupName As String
    Public Sub New(ByVal _GroupName As String)
        GroupName = _GroupName
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub cmdApplyDomain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApplyDomain.Click
        ' The button caption doubles as the fetch state: "Fetch" starts an import, and any other
        ' caption (ImportComputers sets "Stop") asks the running import to end.
        If cmdApplyDomain.Text = "Fetch" Then
            ' A new timer is made for each fetch because ImportComputers sets its interval and
            ' starts it.
            Flasher = New Timers.Timer
            ' Elapsed then runs on the form's thread, which owns lblStatus.
            Flasher.SynchronizingObject = Me
            lstComputers.Items.Clear()
            ' The import runs on its own thread so the form can still take the Stop click while
            ' the search is going.
            Dim t As New Thread(AddressOf ImportComputers)
            t.Start()
        Else
            ' Cancel is read only between search results, so the current entry, including its name
            ' lookup, finishes first.
            Cancel = True
            Flasher.Stop()
            lblStatus.Text = "Idle."
            lblStatus.Visible = True
            Wizard1.UseWaitCursor = False
            If lstComputers.Items.Count > 0 Then
                WizardPage1.NextButtonEnabled = WizardButtonEnabledDefault.Default
            End If

        End If
    End Sub

    Private Sub ImportComputers()
        On Error Resume Next
        Dim ADname As String

        If txtOU.Text = "" = False Then
            ADname = "LDAP://" & txtOU.Text
        ElseIf txtDomainName.Text = "" = False Then
            ADname = "LDAP://" & txtDomainName.Text
        Else
            MsgBox("Nothing was entered!")
            Exit Sub
        End If
        Wizard1.UseWaitCursor = True
        WizardPage1.NextButtonEnabled = WizardButtonEnabledDefault.False
        Cursor.Current = Cursors.WaitCursor
        lblStatus.Text = "Importing Computers..."
        Me.cmdApplyDomain.Text = "Stop"
        ' Clear any earlier Stop request so this fetch is not ended at once.
        Me.Cancel = False

        Dim mEntry As New DirectoryEntry(ADname)
        ' Credentials are set only when both the user name and the stored password are non-empty;
        ' otherwise the current Windows account is used.
        If (PS.WindowsUserName = "" = False And PS.WindowsPassword = "" = False) Then
            mEntry.Username = PS.WindowsUserName
            mEntry.Password = EldaRix.Decrypt(PS.WindowsPassword, PS.WindowsUserName)
        End If
        Dim resultQuery As New DirectorySearcher
        resultQuery.SearchRoot = mEntry
        resultQuery.Filter = "(&(objectClass=computer)(objectCategory=computer))"
        resultQuery.SearchScope = SearchScope.Subtree
        resultQuery.PageSize = 100000
        resultQuery.SizeLimit = 100000
        resultQuery.PropertiesToLoad.Add("Name")
        resultQuery.PropertiesToLoad.Add("description")

        resultQuery.Sort.PropertyName = "Name"
        Dim Result As SearchResult
        Dim Id As Integer
        Flasher.Interval = 2000
        Flasher.Start()
        lblStatus.Visible = True
        Dim Results As System.DirectoryServices.SearchResultCollection = resultQuery.FindAll
        For Each Result In Results
            Dim ComputerName As String = Result.Properties("Name").Item(0)
            If ComputerName = "" = False Then
                Dim lstItem As New Windows.Forms.ListViewItem
                lstItem.Text = ComputerName
                lstItem.ImageIndex = 0

                If chkResolve.Checked = True Then
                    Dim newBTL As New EldaRix.Selrolio.CoolStuff
                    Dim IP As String = EldaRix.Selrolio.CoolStuff.ResolveToIP(Result.Properties("Name").Item(0))
                    ' A lookup result equal to the name itself counts as unresolved and is shown
                    ' as 0.0.0.0.
                    If IP <> Result.Properties("Name").Item(0) Then
                        lstItem.SubItems.Add(IP)
                    Else
                        lstItem.SubItems.Add("0.0.0.0")
                    End If

                    If Not IP = "0.0.0.0" Then
                        'Ok, workset
                        Dim IPE As IPHostEntry = Dns.GetHostByAddress(IP)
                        Dim HostName As String = IPE.HostName

                        If HostName = "" Then
                            HostName = ComputerName
                        End If

                        ' The item text is the key the finish step stores the computer under, so a
                        ' reverse-lookup name replaces the directory name there.
                        lstItem.Text = HostName
                    End If
                Else
                    lstItem.SubItems.Add("0.0.0.0")
                End If

                ' Column order must stay name, address, description, because the finish step reads
                ' sub-items 1 and 2 by index.
                lstItem.SubItems.Add(Result.Properties("description").Item(0))

                lstComputers.Items.Add(lstItem)
                ' Every fetched computer starts selected, so all of them are imported unless the
                ' user deselects some.
                lstComputers.Items.Item(lstComputers.Items.Count - 1).Selected = True
            End If
            If Cancel = True Then
                Exit For
            End If
        Next Result
        Results.Dispose()
        Me.cmdApplyDomain.Text = "Fetch"
        Flasher.Stop()
        lblStatus.Text = "Idle."
        lblStatus.Visible = True
        Wizard1.UseWaitCursor = False
        ' Next is enabled only when at least one computer was listed.
        If lstComputers.Items.Count > 0 Then
            WizardPage1.NextButtonEnabled = WizardButtonEnabledDefault.Default
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub FillGroups()
        cmbGroups.Items.Clear()
        Dim GroupsAL As New ArrayList
        GroupsAL = PS.GetGroupsSimpleAL
        Dim i As Integer
        For i = 0 To GroupsAL.Count - 1
            cmbGroups.Items.Add(GroupsAL.Item(i))
            If GroupsAL.Item(i) = SelectedGroup Then
                cmbGroups.SelectedIndex = i
            End If
        Next i
    End Sub

    Private Sub Wizard1_CancelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wizard1.CancelButtonClick
        Me.Close()
    End Sub

    Private Sub frmImportAD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        FillGroups()
        Try
            ' A group name passed to the constructor takes precedence; with no groups, the Try
            ' absorbs the failed select of item 0.
            If (GroupName = "" = False) Then
                cmbGroups.Text = GroupName
            Else
                cmbGroups.SelectedItem = cmbGroups.Items.Item(0)
            End If
        Catch er As Exception
        End Try

        ' Next stays off until a fetch lists something.
        WizardPage1.NextButtonEnabled = WizardButtonEnabledDefault.False

    End Sub

    Private Sub cmdNewGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub WizardPage2_NextButtonClick(ByVal sender As Object, ByVal e As ActiproSoftware.Wizard.WizardPageCancelEventArgs) Handles WizardPage2.NextButtonClick
        If cmbGroups.Text = "" = False Then
            Me.txtGroupName.Text = cmbGroups.Text
            ' Moving past this page always sets SendWOL to "False" for the target group.
            GroupSettings.SendWOL(Me.txtGroupName.Text) = "False"
        Else
            MsgBox("You did not supply the name of the group that you wish to import into.")
            Wizard1.PerformBackButtonClick()
        End If
    End Sub

    Private Sub WizardPage3_FinishButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardPage3.FinishButtonClick
        On Error Resume Next
        If lstComputers.SelectedItems.Count = 0 Then
            MsgBox("No computers selected")
            Exit Sub
        End If
        Dim i As Integer

        For i = 0 To lstComputers.SelectedItems.Count - 1
            Dim ComputerName As String = lstComputers.SelectedItems.Item(i).Text
            AddLog("Adding " & ComputerName & " to group " & txtGroupName.Text & "...")
            gComputer.PortNum(ComputerName, Me.txtGroupName.Text) = "5900"
            gComputer.FoundVNC(ComputerName, Me.txtGroupName.Text) = True
            gComputer.IPAddress(ComputerName, Me.txtGroupName.Text) = lstComputers.SelectedItems.Item(i).SubItems.Item(1).Text
            gComputer.Comments(ComputerName, Me.txtGroupName.Text) = lstComputers.SelectedItems.Item(i).SubItems.Item(2).Text
            gComputer.ScanName(ComputerName, Me.txtGroupName.Text) = Me.txtGroupName.Text
        Next i
        ' Finish is disabled afterwards so the import runs once per dialog.
        Wizard1.CancelButtonText = "Close"
        Wizard1.FinishButtonEnabled = False
        AddLog("Finished")
    End Sub

    Private Sub AddLog(ByVal Txt As String)
        On Error Resume Next
        lstStatus.Items.Add(Txt)
        ' Selecting the last entry keeps the newest message in view.
        lstStatus.SelectedItem = lstStatus.Items.Item(lstStatus.Items.Count - 1)
    End Sub

    Private Sub WizardPage1_NextButtonClick(ByVal sender As Object, ByVal e As ActiproSoftware.Wizard.WizardPageCancelEventArgs) Handles WizardPage1.NextButtonClick
        If lstComputers.SelectedItems.Count = 0 Then
            MsgBox("You didn't select any computers!")
        End If

    End Sub

    Private Sub Flasher_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Flasher.Elapsed
        If lblStatus.Visible = False Then
            lblStatus.Visible = True
        Else
            lblStatus.Visible = False
        End If
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim fsa As New SelectAdContainerDialog
        fsa.Title = "Please select a container"
        fsa.DomainName = txtDomainName.Text
        Try
            If (PS.WindowsUserName = "" = False And PS.WindowsPassword = "" = False) Then
                fsa.Username = PS.WindowsUserName
                fsa.Password = EldaRix.Decrypt(PS.WindowsPassword, PS.WindowsUserName)
            End If
        Catch ex As Exception

        End Try
        If fsa.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtOU.Text = fsa.SelectedContainerPath
        End If
    End Sub
End Class
