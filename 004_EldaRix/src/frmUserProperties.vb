''' <summary>
''' Shows, edits and saves one user of a company (VNCScanSettings.Users: a section per user in
''' &lt;company&gt;_Users.xml). SetCompany starts a new user; LoadUser opens an existing one.
''' Callers refresh their lists on Closed.
''' </summary>
Public Class frmUserProperties

    Private MyCompany As String = ""
    ' The name the user was loaded under; "" for a new user.
    Private OldUserName As String = ""

    Public Sub SetCompany(ByVal Company As String)
        MyCompany = Company
        txtCompany.Text = Company
    End Sub

    Public Sub LoadUser(ByVal UserName As String, ByVal Company As String)
        SetCompany(Company)
        OldUserName = UserName
        Try
            Dim u As New VNCScanSettings.Users(UserName, Company)
            txtUserName.Text = UserName
            txtFirstName.Text = u.FirstName
            txtLastName.Text = u.LastName
            txtInitials.Text = u.Initials
            txtTitle.Text = u.Title
            txtDepartment.Text = u.Department
            txtTelephone.Text = u.Telephone
            txtEmail.Text = u.EmailAddress
            txtDomain.Text = u.Domain
            txtDescription.Text = u.Description
            txtNotes.Text = u.Notes
            Me.Text = "User Properties - " & UserName
        Catch ex As Exception
            DW("frmUserProperties.LoadUser " & UserName & ": " & ex.ToString)
        End Try
    End Sub

    Private Sub SaveUser()
        Dim Name As String = MakeNice(txtUserName.Text)
        Dim u As New VNCScanSettings.Users(Name, MyCompany)
        ' A renamed user moves to a section under the new name.
        If OldUserName <> "" And OldUserName <> Name Then u.DeleteUser(OldUserName)
        u.SetSetting("UserName", Name)
        u.Company = MyCompany
        u.FirstName = txtFirstName.Text
        u.LastName = txtLastName.Text
        u.Initials = txtInitials.Text
        u.Title = txtTitle.Text
        u.Department = txtDepartment.Text
        u.Telephone = txtTelephone.Text
        u.EmailAddress = txtEmail.Text
        u.Domain = txtDomain.Text
        u.Description = txtDescription.Text
        u.Notes = txtNotes.Text
        OldUserName = Name
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If MakeNice(txtUserName.Text) = "" Then
            MsgBox("Please enter a user name.")
            Exit Sub
        End If
        If MyCompany = "" Then
            MsgBox("The user has no company.")
            Exit Sub
        End If
        Try
            SaveUser()
        Catch ex As Exception
            DW("frmUserProperties save: " & ex.ToString)
            MsgBox("The user could not be saved: " & ex.Message)
            Exit Sub
        End Try
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
