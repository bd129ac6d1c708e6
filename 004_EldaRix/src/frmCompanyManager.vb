' Manages client companies and their users: a combo box is filled from PS.EnumerateCompanyNames,
' and the selected name is kept in MyCompany, which drives the user list, user removal, adding and
' directory import. Editing of companies and users happens in separate forms held in WithEvents
' fields, and their Closed handlers reload the combo box or the user list so changes appear. Users
' can be imported from a domain by an LDAP subtree search. The last clicked column is kept in
' SortColumn so every reload of the list re-sorts the same way.
Option Explicit On

Imports System.DirectoryServices
Imports System.IO

Public Class frmCompanyManager
    ''' <summary>
    ''' Held WithEvents so InfoClosed runs when the form closes; each new assignment moves the
    ''' handler to the newest form, so only that form's close is handled.
    ''' </summary>
    Dim WithEvents cInfo As EldaRix.frmCompanyInfo
    ''' <summary>
    ''' Current company name; set by the combo's change handler, or filled lazily from the combo
    ''' text by the methods that need it.
    ''' </summary>
    Dim MyCompany As String
    ''' <summary>
    ''' Index of the last clicked list column, 0 (user name) until a header is clicked.
    ''' </summary>
    Dim SortColumn As Int32 = 0
    Dim WithEvents UserProp As EldaRix.frmUserProperties
    Private Sub frmCompanyManager_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        FillCompanies()
        FillUserList()
    End Sub
    ''' <summary>
    ''' Rebuilds the combo from scratch and skips blank names; selecting index 0 raises
    ''' SelectedIndexChanged, which resets MyCompany and reloads users, and on an empty list that
    ''' assignment throws and is swallowed, leaving nothing selected.
    ''' </summary>
    Private Sub FillCompanies()
        Dim Companies() As String
        Companies = PS.EnumerateCompanyNames
        cmbCompany.Items.Clear()
        Try
            For i = 0 To UBound(Companies)
                Try
                    If Companies(i) <> "" Then cmbCompany.Items.Add(Companies(i))
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try
        Try
            cmbCompany.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmdNewCompany_Click(sender As System.Object, e As System.EventArgs) Handles cmdNewCompany.Click
        cInfo = New frmCompanyInfo
        cInfo.Show()
    End Sub

    Private Sub cmdRefreshCompanies_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefreshCompanies.Click
        FillCompanies()
    End Sub

    Private Sub cmdEditCompany_Click(sender As System.Object, e As System.EventArgs) Handles cmdEditCompany.Click
        If cmbCompany.Text <> "" Then
            cInfo = New frmCompanyInfo(cmbCompany.Text)
            cInfo.Show()
        End If
    End Sub
    ''' <summary>
    ''' MyCompany is copied first because FillCompanies selects index 0 and its change handler
    ''' overwrites MyCompany; SelectCompany then restores the earlier company if it still exists.
    ''' </summary>
    Private Sub InfoClosed(ByVal sender As Object, ByVal e As EventArgs) Handles cInfo.Closed
        Dim LastCompany As String = MyCompany
        FillCompanies()
        SelectCompany(LastCompany)
    End Sub

    Private Sub cmbCompany_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbCompany.SelectedIndexChanged
        MyCompany = cmbCompany.Text
        FillUserList()
    End Sub
    ''' <summary>
    ''' Exact, case-sensitive match on the item text; when no item matches the current selection is
    ''' left as it is.
    ''' </summary>
    Private Sub SelectCompany(ByVal Name As String)
        Try
            For i = 0 To cmbCompany.Items.Count - 1
                If cmbCompany.Items(i) = Name Then
                    cmbCompany.SelectedItem = cmbCompany.Items(i)
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdDelete_Click(sender As System.Object, e As System.EventArgs) Handles cmdDelete.Click
        If cmbCompany.Text <> "" Then
            If MsgBox("Are you sure that you want to permanantly delete this company?", MsgBoxStyle.YesNo, "Delete Company?") = MsgBoxResult.Yes Then
                Try
                    ' Company "Acme" maps to GetClientsPath() & "\Company_Acme.xml"; the same path
                    ' is rebuilt in the error message.
                    File.Delete(GetClientsPath() & "\Company_" & cmbCompany.Text & ".xml")
                Catch ex As Exception
                    MsgBox("Failed to delete " & GetClientsPath() & "\Company_" & cmbCompany.Text & ".xml." & vbCrLf & vbCrLf & ex.Message)
                End Try
                ' Runs whether or not the delete succeeded, so the combo reflects what is on disk.
                FillCompanies()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Redraw is suspended between BeginUpdate and EndUpdate; one Users object built for the first
    ''' name is reused by switching UserName to read each user's email and title, and when the
    ''' enumeration has no entries, indexing element 0 throws and the swallowed exception leaves the
    ''' list empty.
    ''' </summary>
    Private Sub FillUserList()
        If MyCompany = "" Then MyCompany = cmbCompany.Text
        If MyCompany <> "" Then
            lstUsers.BeginUpdate()
            lstUsers.Items.Clear()
            Dim CompanyClass As New VNCScanSettings.Company(MyCompany)
            Dim userlist() As String = CompanyClass.EnumerateUsers
            Try
                Dim u As New VNCScanSettings.Users(userlist(0), MyCompany)
                For i = 0 To UBound(userlist)
                    u.UserName = userlist(i)
                    Dim lvi As New ListViewItem
                    lvi.Text = userlist(i)
                    lvi.SubItems.Add(u.EmailAddress)
                    lvi.SubItems.Add(u.Title)
                    lstUsers.Items.Add(lvi)
                Next
            Catch ex As Exception

            End Try
            ' Reapplied after every reload so the list keeps the user's chosen column.
            SortBy(SortColumn)
            lstUsers.EndUpdate()
        End If
    End Sub
    Dim lvwColumnSorter As ListViewItemSorterClass
    ''' <summary>
    ''' Works only in Details view; a fresh sorter is sorted by assigning it to ListViewItemSorter,
    ''' while an already assigned one needs an explicit Sort call.
    ''' </summary>
    Private Sub SortBy(ByVal column As Int32)
        Dim myListView As ListView = lstUsers

        If myListView.View <> View.Details Then
            Debug.WriteLine("Info: The ColumnClick sort code only works if .View=View.Details.")
            Return
        End If

        If (lvwColumnSorter Is Nothing) Then
            lvwColumnSorter = New ListViewItemSorterClass
            ' Clearing the sorter here guarantees the check below assigns the new one, which is
            ' what triggers the first sort.
            myListView.ListViewItemSorter = Nothing
        End If

        lvwColumnSorter.CultureInfoName = "iv"
        lvwColumnSorter.Column = column
        lvwColumnSorter.ColumnType = lvwColumnSorter.DetectColumnType(myListView, column)
        lvwColumnSorter.CompareMethod = CompareMethod.Binary
        lvwColumnSorter.CompareFromLeftToDiff = False
        lvwColumnSorter.InvertSortOrder()
        lvwColumnSorter.SortOrder = SortOrder.Ascending
        If myListView.ListViewItemSorter Is Nothing Then
            myListView.ListViewItemSorter = lvwColumnSorter
        Else
            myListView.Sort()
        End If
    End Sub

    ''' <summary>
    ''' Stored so FillUserList sorts by the same column after later reloads.
    ''' </summary>
    Private Sub lstUsers_ColumnClick(sender As System.Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles lstUsers.ColumnClick
        SortColumn = e.Column
        SortBy(SortColumn)
    End Sub

    ''' <summary>
    ''' Closing the opened form raises PropClose, which reloads the list to show edits.
    ''' </summary>
    Private Sub lstUsers_DoubleClick(sender As Object, e As System.EventArgs) Handles lstUsers.DoubleClick
        If lstUsers.SelectedItems.Count > 0 Then
            UserProp = New EldaRix.frmUserProperties
            UserProp.LoadUser(lstUsers.SelectedItems(0).Text, MyCompany)
            UserProp.Show()
        End If
    End Sub
    Private Sub PropClose(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserProp.Closed
        FillUserList()
    End Sub

    ''' <summary>
    ''' Behaves the same as a double-click: opens the first selected user's properties.
    ''' </summary>
    Private Sub cmdRefresh_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefresh.Click
        If lstUsers.SelectedItems.Count > 0 Then
            UserProp = New EldaRix.frmUserProperties
            UserProp.LoadUser(lstUsers.SelectedItems(0).Text, MyCompany)
            UserProp.Show()
        End If
    End Sub
    ''' <summary>
    ''' With nothing selected, SelectedItems(0) throws and only the reload runs; otherwise one Users
    ''' object deletes each selected name in turn, and an exception stops the remaining deletions.
    ''' </summary>
    Private Sub cmdRemove_Click(sender As System.Object, e As System.EventArgs) Handles cmdRemove.Click
        Try
            Dim u As New VNCScanSettings.Users(lstUsers.SelectedItems(0).Text, MyCompany)
            For i = 0 To lstUsers.SelectedItems.Count - 1
                u.DeleteUser(lstUsers.SelectedItems(i).Text)
            Next
        Catch ex As Exception

        End Try
        FillUserList()
    End Sub

    ''' <summary>
    ''' An empty domain from the import form skips the import.
    ''' </summary>
    Private Sub cmdImport_Click(sender As System.Object, e As System.EventArgs) Handles cmdImport.Click
        If MyCompany = "" Then MyCompany = cmbCompany.Text
        If MyCompany = "" Then
            MsgBox("Please fill in a company name before importing users.")
            Exit Sub
        End If
        Dim ifr As New frmImportUsers
        ifr.Show()
        Dim Domain As String = ifr.GetDomain
        ifr.Close()

        If Domain <> "" Then
            ImportUsers(Domain)
            FillUserList()
        End If
    End Sub
    ''' <summary>
    ''' With On Error Resume Next, a failing statement, such as reading an attribute a result does
    ''' not have, is skipped and execution continues with the next statement.
    ''' </summary>
    Private Sub ImportUsers(ByVal DomainName As String)
        On Error Resume Next
        If MyCompany = "" Then MyCompany = cmbCompany.Text
        If MyCompany = "" Then
            MsgBox("Please fill in a company name before importing users.")
            Exit Sub
        End If
        Dim Search As DirectorySearcher
        Dim Path As String
        Dim Domain As DirectoryEntry

        Path = "LDAP://" & DomainName
        Domain = New DirectoryEntry(Path)
        ' Explicit credentials are used only when both are stored, the password being passed
        ' through Decrypt with the user name; otherwise the bind uses the current process
        ' identity.
        If PS.WindowsUserName <> "" And PS.WindowsPassword <> "" Then
            Domain.Username = PS.WindowsUserName
            Domain.Password = Decrypt(PS.WindowsPassword, PS.WindowsUserName)
        End If
        Search = New DirectorySearcher(Domain)

        ' Requiring both objectClass and objectCategory of user keeps computer accounts, which
        ' also carry objectClass user, out of the results.
        Search.Filter = "(&(objectClass=user)(objectCategory=user))"
        Search.SearchScope = SearchScope.Subtree

        Search.PropertiesToLoad.Add("givenName")
        Search.PropertiesToLoad.Add("department")
        Search.PropertiesToLoad.Add("description")
        Search.PropertiesToLoad.Add("notes")
        Search.PropertiesToLoad.Add("initials")
        Search.PropertiesToLoad.Add("sn")
        Search.PropertiesToLoad.Add("telephoneNumber")
        Search.PropertiesToLoad.Add("title")
        Search.PropertiesToLoad.Add("mail")
        Search.PropertiesToLoad.Add("sAMAccountName")
        Search.PropertiesToLoad.Add("userPrincipalName")
        Dim sResults As SearchResult
        ' A single Users object is reused; setting UserName selects which user the following
        ' property assignments apply to.
        Dim u As New VNCScanSettings.Users("", MyCompany)
        Dim Results As SearchResultCollection = Search.FindAll
        For Each sResults In Results
            ' Results without an account name are not imported.
            If sResults.Properties("sAMAccountName")(0) <> "" Then
                u.UserName = sResults.Properties("sAMAccountName")(0)
                With u
                    .Company = MyCompany
                    .Department = sResults.Properties("department")(0)
                    .Description = sResults.Properties("description")(0)
                    .EmailAddress = sResults.Properties("mail")(0)
                    .FirstName = sResults.Properties("givenName")(0)
                    .Initials = sResults.Properties("initials")(0)
                    .LastName = sResults.Properties("sn")(0)
                    .Notes = sResults.Properties("notes")(0)
                    .Telephone = sResults.Properties("telephoneNumber")(0)
                    .Title = sResults.Properties("title")(0)
                    .UserName = sResults.Properties("sAMAccountName")(0)
                    Dim UPN As String = sResults.Properties("userPrincipalName")(0)
                    If InStr(UPN, "@") <> 0 Then
                        Dim DS() As String
                        DS = Split(UPN, "@")
                        .Domain = DS(1)
                    End If
                End With
            End If
        Next
        ' The result collection, searcher and entry hold directory resources, so they are disposed
        ' once the loop ends.
        Results.Dispose()
        Search.Dispose()
        Domain.Dispose()

    End Sub

    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens an empty properties form bound to the company; when it closes, PropClose reloads the
    ''' list.
    ''' </summary>
    Private Sub cmdAdd_Click(sender As System.Object, e As System.EventArgs) Handles cmdAdd.Click
        If MyCompany = "" Then MyCompany = cmbCompany.Text
        If MyCompany = "" Then
            MsgBox("Please fill in a company name before adding users.")
            Exit Sub
        End If
        UserProp = New EldaRix.frmUserProperties
        UserProp.SetCompany(MyCompany)
        UserProp.Show()
    End Sub
End Class
