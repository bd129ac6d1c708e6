' A Windows Forms dialog that edits one company's address details and manages its user list
' through VNCScanSettings.Company and VNCScanSettings.Users objects. Opening it with a name loads
' that company's fields and users. An empty name starts a new company, and the handlers take the
' name from the name box on first use. Add, edit and double-click open frmUserProperties, whose
' Closed event refreshes the list. Import reads user accounts from the directory. Column clicks
' re-sort the list through one shared sorter.
Option Explicit On

Public Class frmCompanyInfo
    '//one listviewitemsorter for the entire dialog
    Private g As ListViewItemSorterClass

    ''' <summary>
    ''' Current company name. It stays empty until a constructor or a handler copies it from
    ''' txtCompanyName. Every Company and Users object here is built with it.
    ''' </summary>
    Dim MyCompany As String
    ''' <summary>
    ''' Last clicked column, kept so that every refresh of the list re-sorts by the same column.
    ''' </summary>
    Dim SortColumn As Integer = 0

    ''' <summary>
    ''' Leaves MyCompany empty, so Load fills nothing and the dialog starts blank.
    ''' </summary>
    Public Sub New()

        'This call is required by the designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' MyCompany is set before InitializeComponent, so the name is ready when the Load event fills
    ''' the form.
    ''' </summary>
    Public Sub New(ByVal CompanyName As String)
        MyCompany = CompanyName

        'This call is required by the designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' WithEvents lets PropClose handle Closed on whichever user window was assigned last, so
    ''' closing it reloads the list.
    ''' </summary>
    Private WithEvents UserProp As frmUserProperties

    Private Sub frmCompanyInfo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' A new company has no stored fields or users to show yet.
        If MyCompany = "" Then Exit Sub
        FillCompany()
        FillUserList()
    End Sub

    Private Sub ImportUsers(ByVal DomainName As String)
        ' Each result calls Properties(name)(0). That throws when an account lacks the attribute,
        ' and Resume Next skips only that assignment, so the other fields still copy.
        On Error Resume Next
        If MyCompany = "" Then MyCompany = txtCompanyName.Text
        If MyCompany = "" Then
            MsgBox("Please fill in a company name before importing users.")
            Exit Sub
        End If
        ' The string argument is a filter, replaced on the next lines. No search root is set, so
        ' the search uses the default root of the current context.
        Dim mySearcher As New DirectoryServices.DirectorySearcher("")
        Dim myResult As DirectoryServices.SearchResult

        mySearcher.Filter = "(&(objectClass=user)(objectCategory=user))"
        mySearcher.SearchScope = DirectoryServices.SearchScope.Subtree
        mySearcher.PropertiesToLoad.Add("givenName")
        mySearcher.PropertiesToLoad.Add("department")
        mySearcher.PropertiesToLoad.Add("description")
        mySearcher.PropertiesToLoad.Add("notes")
        mySearcher.PropertiesToLoad.Add("initials")
        mySearcher.PropertiesToLoad.Add("sn")
        mySearcher.PropertiesToLoad.Add("telephoneNumber")
        mySearcher.PropertiesToLoad.Add("title")
        mySearcher.PropertiesToLoad.Add("mail")
        mySearcher.PropertiesToLoad.Add("sAMAccountName")
        mySearcher.PropertiesToLoad.Add("userPrincipalName")

        'UserName, FirstName, LastName, Initials, Title, Telephone, Department, Description, EmailAddress, Notes
        Dim myUser As New VNCScanSettings.Users("", MyCompany)

        Dim Results As System.DirectoryServices.SearchResultCollection = mySearcher.FindAll()
        ' One Users object is reused. Each account's fields are written onto it after its UserName
        ' is set from sAMAccountName.
        For Each myResult In Results
            myUser.UserName = myResult.Properties("sAMAccountName")(0)
            With myUser
                .Company = MyCompany
                .Department = myResult.Properties("department")(0)
                .Description = myResult.Properties("description")(0)
                .EmailAddress = myResult.Properties("mail")(0)
                .FirstName = myResult.Properties("givenName")(0)
                .Initials = myResult.Properties("initials")(0)
                .LastName = myResult.Properties("sn")(0)
                .Notes = myResult.Properties("notes")(0)
                .Telephone = myResult.Properties("telephoneNumber")(0)
                .Title = myResult.Properties("title")(0)
                .UserName = myResult.Properties("sAMAccountName")(0)
                Dim mySplit() As String
                Dim ret As String = CType(myResult.Properties("userPrincipalName")(0), String)
                ' InStr returns the position of "@" or 0, so any nonzero position counts as True.
                ' For "a@b", Domain becomes "b".
                If InStr(ret, "@") Then
                    mySplit = Split(ret, "@")
                    .Domain = mySplit(1)
                End If
            End With
        Next
        ' Disposing the collection releases the unmanaged resources that FindAll allocated.
        Results.Dispose()

    End Sub

    Private Sub FillUserList()
        If MyCompany = "" Then MyCompany = txtCompanyName.Text
        If MyCompany = "" Then Exit Sub
        lstUsers.Items.Clear()
        Dim myCLS As New VNCScanSettings.Company(MyCompany)
        Dim users() As String = myCLS.EnumerateUsers()
        Try
            ' When users has no elements, users(0) throws and the empty Catch leaves the cleared
            ' list empty. A failure partway through keeps the rows already added.
            Dim myusr As New VNCScanSettings.Users(users(0), MyCompany)
            For i As Integer = 0 To UBound(users)
                myusr.UserName = users(i)
                Dim li As New ListViewItem
                li.Text = users(i)
                li.SubItems.Add(myusr.EmailAddress)
                li.SubItems.Add(myusr.Title)
                lstUsers.Items.Add(li)
            Next i
        Catch ex As Exception

        End Try
        ' Runs even when the fill failed, so the chosen column's sort is reapplied.
        SortBy(SortColumn)
    End Sub

    Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
        If MyCompany = "" Then MyCompany = txtCompanyName.Text

        If MyCompany = "" Then
            MsgBox("Please fill in a company name before adding users.")
            Exit Sub
        End If
        ' A new window is created on every click; assigning it to UserProp wires its Closed event
        ' to PropClose.
        UserProp = New frmUserProperties

        UserProp.SetCompany(MyCompany)

        UserProp.Show()

    End Sub

    Private Sub cmdImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdImport.Click
        If MyCompany = "" Then MyCompany = txtCompanyName.Text

        If MyCompany = "" Then
            MsgBox("Please fill in a company name before importing users.")
            Exit Sub
        End If

        Dim myf As New frmImportUsers

        myf.Show()

        Dim domain As String

        ' An empty domain from the import dialog ends the import without any change.
        domain = myf.GetDomain()
        myf.Close()

        If domain = "" Then Exit Sub
        ImportUsers(domain)
        ' Reloads the list so that imported users appear.
        FillUserList()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' SaveCompany shows a message and writes nothing when the name is empty or another company's.
        ' The dialog closes either way.
        SaveCompany()
        Me.Close()
    End Sub

    Private Sub SaveCompany()

        If txtCompanyName.Text = "" Then
            MsgBox("Please enter a company name")
            Exit Sub
        End If
        ' Another company's name is refused, so its file is not replaced by this one.
        If String.Compare(txtCompanyName.Text, MyCompany, True) <> 0 AndAlso IO.File.Exists(GetClientsPath() & "\Company_" & txtCompanyName.Text & ".xml") Then
            MsgBox("A company with that name already exists")
            Exit Sub
        End If

        ' Built with the old name, so RenameCompany works on the existing record. Rename errors
        ' are swallowed, and the field values below are still written.
        Dim myc As New VNCScanSettings.Company(MyCompany)

        ' Unlike the case-insensitive check above, this comparison is case-sensitive. For
        ' MyCompany "Acme" and the text "ACME", the existence check is skipped and the rename
        ' still runs.
        If txtCompanyName.Text <> MyCompany Then
            Try
                myc.RenameCompany(txtCompanyName.Text)
            Catch ex As Exception

            End Try
        End If

        With myc
            .City = txtCity.Text
            .Country = txtCountry.Text
            .Fax = txtFax.Text
            .Notes = txtNotes.Text
            .State = txtState.Text
            .Street = txtStreet.Text
            .Telephone = txtTelephone.Text
            .WebPage = txtWebPage.Text
            .Zip = txtZipCode.Text
        End With
    End Sub

    Private Sub FillCompany()

        Dim myc As New VNCScanSettings.Company(MyCompany)

        ' The name box shows MyCompany; SaveCompany compares it with MyCompany to detect a rename.
        txtCompanyName.Text = MyCompany
        With myc
            txtCity.Text = .City
            txtCountry.Text = .Country
            txtFax.Text = .Fax
            txtNotes.Text = .Notes
            txtState.Text = .State
            txtTelephone.Text = .Telephone
            txtWebPage.Text = .WebPage
            txtZipCode.Text = .Zip
            txtStreet.Text = .Street
        End With

    End Sub
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
    Private Sub cmdRefresh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRefresh.Click
        If lstUsers.SelectedItems.Count > 0 Then
            UserProp = New frmUserProperties
            ' Opens the editor for the first selected user only.
            UserProp.LoadUser(lstUsers.SelectedItems(0).Text, MyCompany)
            UserProp.Show()
        End If
    End Sub
    Private Sub cmdRemove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove.Click
        'remove user
        Try
            ' With no selection, SelectedItems(0) throws, the Catch skips deletion, and the list
            ' is still refilled below. Otherwise each selected user is deleted by name.
            Dim myc As New VNCScanSettings.Users(lstUsers.SelectedItems(0).Text, MyCompany)
            For i As Integer = 0 To lstUsers.SelectedItems.Count - 1
                myc.DeleteUser(lstUsers.SelectedItems(i).Text)
            Next i
        Catch ex As Exception

        End Try
        FillUserList()
    End Sub

    Private Sub SortBy(ByVal column As Integer)
        '//see if the listview is in a mode where we can sort (View.Details)
        If lstUsers.View <> View.Details Then
            ' Any other view only logs the message, and the list keeps its current order.
            Debug.WriteLine("Info: The ColumnClick sort code only works if .View=View.Details.")
            Exit Sub
        End If

        '//create a ListViewItemSorter as needed
        If g Is Nothing Then
            ' One sorter instance is reused on every call. Later clicks change its column and type
            ' in place instead of creating another.
            g = New ListViewItemSorterClass
            ' Clearing the ListView's sorter makes the attach branch below run on this first call.
            lstUsers.ListViewItemSorter = Nothing
        End If

        '//set the sort type; option 1
        g.CultureInfoName = "iv"

        '//set the column, detect column type (text/date/integer)
        g.Column = column
        ' The type is detected again on every call, because columns hold different kinds of data.
        g.ColumnType = g.DetectColumnType(lstUsers, column)

        '//set the sort type; option 2
        g.CompareMethod = CompareMethod.Binary

        '//specifies which is first to compare for a difference
        'True: "cat" vs "cart" : start comparing the a's; if no differences, 
        'move shorter string to the top the list (High surrogate, low surrogate)
        g.CompareFromLeftToDiff = False

        '//toggle sort Ascending <-> Descending
        g.InvertSortOrder()

        '//set the sort order that the form was set-up with (does not change)
        g.SortOrder = SortOrder.Ascending

        '//if attaching for the first time, attach the new comparer to the ListView
        If lstUsers.ListViewItemSorter Is Nothing Then
            '//attach the sort comparer to the ListView; ListView will sort
            lstUsers.ListViewItemSorter = g
        Else
            '//we already did g.InvertSortOrder(); just sort the list
            lstUsers.Sort()
        End If

    End Sub

    ''' <summary>
    ''' Does the same as the edit button: it edits the first selected user.
    ''' </summary>
    Private Sub lstUsers_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstUsers.DoubleClick
        If lstUsers.SelectedItems.Count > 0 Then
            UserProp = New frmUserProperties
            UserProp.LoadUser(lstUsers.SelectedItems(0).Text, MyCompany)
            UserProp.Show()
        End If
    End Sub

    ''' <summary>
    ''' Fires for any user window opened from this dialog, after add or edit, so saved changes show
    ''' at once.
    ''' </summary>
    Private Sub PropClose(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserProp.Closed
        FillUserList()
    End Sub
    Private Sub lstUsers_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstUsers.SelectedIndexChanged

    End Sub

    Private Sub lstUsers_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstUsers.ColumnClick
        ' Stored so that FillUserList keeps sorting by this column after later refreshes.
        SortColumn = e.Column
        SortBy(SortColumn)
    End Sub
End Class
