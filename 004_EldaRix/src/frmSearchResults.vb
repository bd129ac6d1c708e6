''' <summary>
''' Lists matching computers and reports the one the user picks to the owner through the
''' SelectedComputer event. The one-argument Search fills rows from
''' GroupSettings.SearchForComputers. The two-argument Search runs a host-name lookup and then a
''' user-name lookup, each yielding rows of host, IP address and group. Both overloads show and
''' activate the form first, so callers need not display it. The Connect and Go To buttons send the
''' selected row's host text and its SubItems(2) value as the group.
''' </summary>
Public Class frmSearchResults
    ''' <summary>
    ''' Set only when a non-empty host name is searched, and then passed to the computer searcher.
    ''' </summary>
    Private MyHostName As String

    Public Event SelectedComputer(ByVal Computername As String, ByVal Groupname As String, ByVal Connect As Boolean)
    Public Sub Search(ByVal Text As String)
        Me.Show()
        Me.Activate()
        ' An empty Text still shows the form but leaves the previous results and search box
        ' untouched.
        If Text <> "" Then
            txtSearch.Text = Text
            lstResults.Items.Clear()
            Dim Computers As List(Of VNCScanSettings.clsGroupSettings.lComputers) = GroupSettings.SearchForComputers(Text)

            For Each c As VNCScanSettings.clsGroupSettings.lComputers In Computers
                'find the computer name
                Dim lst As New System.Windows.Forms.ListViewItem
                ' Columns are host, IP, scan name and comment, so the scan name sits at
                ' SubItems(2) and is what the buttons send as the group name.
                lst.Text = c.HostName
                lst.SubItems.Add(c.IPAddress)
                lst.SubItems.Add(c.ScanName)
                lst.SubItems.Add(c.Comment)
                lstResults.Items.Add(lst)
            Next
        End If
    End Sub

    Public Sub Search(ByVal HostName As String, ByVal UserName As String)
        'find all occurences that apply to the computer here
        'it could be in multiple groups
        Me.Show()
        Me.Activate()
        ' The list is cleared only in this branch, so an empty host name keeps earlier rows, and
        ' user matches are appended after any host matches.
        If HostName <> "" Then
            MyHostName = HostName
            txtSearch.Text = HostName
            Dim G As New clsComputerSearcher(MyHostName)
            Dim GroupNames As New ArrayList
            GroupNames = G.FindNow

            lstResults.Items.Clear()
            If GroupNames.Count > 0 Then
                For b As Integer = 0 To GroupNames.Count - 1
                    Try
                        Dim gList As New ListViewItem
                        Dim sComputer As String
                        Dim oComputer As clsComputerSearcher.ComputerInfo = New clsComputerSearcher.ComputerInfo
                        oComputer = GroupNames(b)
                        sComputer = oComputer.GroupName
                        ' Entries with an empty group name produce no row.
                        If sComputer <> "" Then

                            gList.Text = oComputer.HostName
                            ' The IP is looked up by both host and group because a host can belong
                            ' to several groups, giving one row per group.
                            Dim IPAddress As String = (New VNCScanSettings.ClientSettings).IPAddress(oComputer.HostName, sComputer)
                            gList.SubItems.Add(IPAddress)
                            gList.SubItems.Add(oComputer.GroupName)
                            gList.ImageIndex = 0
                            lstResults.Items.Add(gList)
                        End If
                    Catch ex As Exception
                        ' A failure on one entry shows a message and the loop moves on to the next
                        ' entry.
                        MsgBox("Error: " & ex.ToString)
                    End Try
                Next
            End If

        End If

        If UserName <> "" Then
            ' When both names are given, the search box ends up showing the user name.
            txtSearch.Text = UserName
            Dim s As New clsUserSearcher(UserName)
            'find the username
            Dim oUserNames As New ArrayList
            oUserNames = s.FindNow
            If oUserNames.Count > 0 Then
                For b As Integer = 0 To oUserNames.Count - 1
                    Try
                        Dim gList As New ListViewItem
                        Dim sGroupName As String
                        Dim oUser As clsUserSearcher.UserInfo = New clsUserSearcher.UserInfo
                        oUser = oUserNames(b)
                        sGroupName = oUser.GroupName
                        If sGroupName <> "" Then
                            gList.Text = oUser.HostName
                            ' The group lands at SubItems(2), matching what the Connect and Go To
                            ' buttons read.
                            gList.SubItems.Add(gComputer.IPAddress(oUser.HostName, sGroupName))
                            gList.SubItems.Add(oUser.GroupName)
                            gList.ImageIndex = 0
                            lstResults.Items.Add(gList)
                        End If
                    Catch ex As Exception
                        MsgBox("Error: " & ex.ToString)
                    End Try
                Next
            End If
        End If
        MyBase.Show()
    End Sub


    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConnect.Click
        Try
            ' With nothing selected, SelectedItems(0) throws, and the empty catch leaves the form
            ' open without raising the event.
            If lstResults.SelectedItems(0).Text <> "" Then
                ' True asks the handler to connect, while Go To sends False for the same host and
                ' group.
                RaiseEvent SelectedComputer(lstResults.SelectedItems(0).Text, lstResults.SelectedItems(0).SubItems(2).Text, True)
                Me.Close()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdGoTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGoTo.Click
        Try
            If lstResults.SelectedItems(0).Text <> "" Then
                RaiseEvent SelectedComputer(lstResults.SelectedItems(0).Text, lstResults.SelectedItems(0).SubItems(2).Text, False)
                Me.Close()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        If txtSearch.Text <> "" Then
            ' Always reruns the one-argument text search, even when the form was opened with a
            ' host or user search.
            Search(txtSearch.Text)
        End If

    End Sub
End Class
