''' <summary>
''' Shows the given tabs as rows in a list view, all ticked, and lets the user choose which to keep.
''' OK sorts the rows into ticked and unticked collections and raises DeleteTabs and then
''' OK_selected, skipping either if its collection is empty. Cancel raises DeleteAllTabs.
''' </summary>
Public Class dlgTabChooser

    Dim LastTabs As New clsOpenTabs 'the tabs to be considered
    Dim SelectedTabs As clsOpenTabs 'the tabs that the user has selected
    Dim DeletedTabs As New clsOpenTabs 'the tabs that the user wants to delete
    Public Delegate Sub OK_selectedEventHandler(ByVal SelTabs As clsOpenTabs)
    Public Event OK_selected As OK_selectedEventHandler
    Public Delegate Sub DeleteTabsEventHandler(ByVal DelTabs As clsOpenTabs)
    Public Event DeleteTabs As DeleteTabsEventHandler
    Public Delegate Sub DeleteAllTabsEventHandler()
    Public Event DeleteAllTabs As DeleteAllTabsEventHandler

    ''' <summary>
    ''' Uses the caller's collection in place of the field's initial one, and FillTabs runs only
    ''' when it holds at least one computer.
    ''' </summary>
    Public Sub New(ByVal Tabs As clsOpenTabs)
        LastTabs = Tabs
        InitializeComponent()
        If LastTabs.Computers.Count > 0 Then
            FillTabs()
        End If
        ' Rows are added already ticked, and Mono raises no ItemChecked for them.
        cmdOK.Enabled = lstTabs.CheckedItems.Count > 0

    End Sub

    Private Sub FillTabs()
        'fills the listview with the Last tabs
        For Each Tab As clsOpenTabs.clsTabType In LastTabs.Computers
            ' Column 0 holds the computer name, subitem 1 the group and subitem 2 the address, and
            ' cmdOK_Click reads them back by these indexes.
            Dim lvItem As New ListViewItem(Tab.ComputerName)
            lvItem.SubItems.Add(Tab.GroupName)
            lvItem.SubItems.Add(Tab.Address)
            lvItem.Checked = True
            lstTabs.Items.Add(lvItem)
        Next
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        SelectedTabs = New clsOpenTabs

        Try
            For Each lvItem As ListViewItem In lstTabs.Items
                If lvItem.Checked = True Then
                    ' AddComputer receives the name, the address, the group and then the name
                    ' again, so subitem 2 comes before subitem 1.
                    SelectedTabs.AddComputer(lvItem.Text, lvItem.SubItems(2).Text, lvItem.SubItems(1).Text, lvItem.Text)
                Else
                    DeletedTabs.AddComputer(lvItem.Text, lvItem.SubItems(2).Text, lvItem.SubItems(1).Text, lvItem.Text)
                End If
            Next
        Catch ex As Exception

        End Try

        'Deleteing tabs that were left unchecked
        If DeletedTabs.Computers.Count > 0 Then
            ' Deletions are raised before openings, so listeners see the removals first.
            RaiseEvent DeleteTabs(DeletedTabs)
        End If
        'Opening Tabs that were selected
        If SelectedTabs.Computers.Count > 0 Then
            RaiseEvent OK_selected(SelectedTabs)
        End If

        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel is treated as rejecting every listed tab rather than leaving them untouched.
        RaiseEvent DeleteAllTabs()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Despite its name, this runs on ItemChecked and keeps OK enabled only while at least one row
    ''' is ticked.
    ''' </summary>
    Private Sub lstTabs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTabs.ItemChecked

        Try

            If lstTabs.CheckedItems.Count > 0 Then
                cmdOK.Enabled = True
            Else
                cmdOK.Enabled = False
            End If

        Catch ex As Exception

        End Try

    End Sub
End Class
