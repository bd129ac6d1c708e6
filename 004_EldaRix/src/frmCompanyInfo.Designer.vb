Partial Class frmCompanyInfo
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents txtNotes As System.Windows.Forms.RichTextBox
	Friend WithEvents cmdCancel As System.Windows.Forms.Button
	Friend WithEvents cmdOK As System.Windows.Forms.Button
	Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents lstUsers As System.Windows.Forms.ListView
	Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
	Friend WithEvents cmdAdd As System.Windows.Forms.Button
	Friend WithEvents cmdRemove As System.Windows.Forms.Button
	Friend WithEvents cmdImport As System.Windows.Forms.Button
	Friend WithEvents txtWebPage As System.Windows.Forms.TextBox
	Friend WithEvents txtFax As System.Windows.Forms.TextBox
	Friend WithEvents txtZipCode As System.Windows.Forms.TextBox
	Friend WithEvents txtCountry As System.Windows.Forms.TextBox
	Friend WithEvents txtTelephone As System.Windows.Forms.TextBox
	Friend WithEvents txtState As System.Windows.Forms.TextBox
	Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox
	Friend WithEvents txtCity As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents txtStreet As System.Windows.Forms.TextBox
	Friend WithEvents cmdRefresh As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.TabControl1 = New System.Windows.Forms.TabControl()
		Me.TabPage1 = New System.Windows.Forms.TabPage()
		Me.txtStreet = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.txtWebPage = New System.Windows.Forms.TextBox()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.txtFax = New System.Windows.Forms.TextBox()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.txtZipCode = New System.Windows.Forms.TextBox()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.txtCountry = New System.Windows.Forms.TextBox()
		Me.txtTelephone = New System.Windows.Forms.TextBox()
		Me.txtState = New System.Windows.Forms.TextBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.txtCompanyName = New System.Windows.Forms.TextBox()
		Me.txtCity = New System.Windows.Forms.TextBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.TabPage3 = New System.Windows.Forms.TabPage()
		Me.cmdRefresh = New System.Windows.Forms.Button()
		Me.cmdImport = New System.Windows.Forms.Button()
		Me.cmdRemove = New System.Windows.Forms.Button()
		Me.cmdAdd = New System.Windows.Forms.Button()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.lstUsers = New System.Windows.Forms.ListView()
		Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
		Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
		Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
		Me.TabPage2 = New System.Windows.Forms.TabPage()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.txtNotes = New System.Windows.Forms.RichTextBox()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.TabControl1.SuspendLayout()
		Me.TabPage1.SuspendLayout()
		Me.TabPage3.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.TabPage2.SuspendLayout()
		Me.SuspendLayout()
		'
		'TabControl1
		'
		Me.TabControl1.Controls.Add(Me.TabPage1)
		Me.TabControl1.Controls.Add(Me.TabPage3)
		Me.TabControl1.Controls.Add(Me.TabPage2)
		Me.TabControl1.Location = New System.Drawing.Point(8, 8)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(364, 372)
		Me.TabControl1.TabIndex = 1
		'
		'TabPage1
		'
		Me.TabPage1.Controls.Add(Me.txtStreet)
		Me.TabPage1.Controls.Add(Me.Label1)
		Me.TabPage1.Controls.Add(Me.txtWebPage)
		Me.TabPage1.Controls.Add(Me.Label13)
		Me.TabPage1.Controls.Add(Me.txtFax)
		Me.TabPage1.Controls.Add(Me.Label12)
		Me.TabPage1.Controls.Add(Me.txtZipCode)
		Me.TabPage1.Controls.Add(Me.Label10)
		Me.TabPage1.Controls.Add(Me.Label9)
		Me.TabPage1.Controls.Add(Me.txtCountry)
		Me.TabPage1.Controls.Add(Me.txtTelephone)
		Me.TabPage1.Controls.Add(Me.txtState)
		Me.TabPage1.Controls.Add(Me.Label6)
		Me.TabPage1.Controls.Add(Me.Label7)
		Me.TabPage1.Controls.Add(Me.Label8)
		Me.TabPage1.Controls.Add(Me.txtCompanyName)
		Me.TabPage1.Controls.Add(Me.txtCity)
		Me.TabPage1.Controls.Add(Me.Label5)
		Me.TabPage1.Controls.Add(Me.Label4)
		Me.TabPage1.Location = New System.Drawing.Point(4, 22)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Size = New System.Drawing.Size(356, 346)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "General"
		'
		'txtStreet
		'
		Me.txtStreet.Location = New System.Drawing.Point(100, 78)
		Me.txtStreet.Name = "txtStreet"
		Me.txtStreet.Size = New System.Drawing.Size(236, 20)
		Me.txtStreet.TabIndex = 2
		Me.txtStreet.Text = ""
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(10, 48)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(74, 14)
		Me.Label1.TabIndex = 24
		Me.Label1.Text = "City:"
		'
		'txtWebPage
		'
		Me.txtWebPage.Location = New System.Drawing.Point(100, 298)
		Me.txtWebPage.Name = "txtWebPage"
		Me.txtWebPage.Size = New System.Drawing.Size(236, 20)
		Me.txtWebPage.TabIndex = 8
		Me.txtWebPage.Text = ""
		'
		'Label13
		'
		Me.Label13.Location = New System.Drawing.Point(10, 298)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(78, 14)
		Me.Label13.TabIndex = 23
		Me.Label13.Text = "Web Page:"
		'
		'txtFax
		'
		Me.txtFax.Location = New System.Drawing.Point(100, 266)
		Me.txtFax.Name = "txtFax"
		Me.txtFax.Size = New System.Drawing.Size(236, 20)
		Me.txtFax.TabIndex = 7
		Me.txtFax.Text = ""
		'
		'Label12
		'
		Me.Label12.Location = New System.Drawing.Point(10, 266)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(74, 14)
		Me.Label12.TabIndex = 21
		Me.Label12.Text = "Fax:"
		'
		'txtZipCode
		'
		Me.txtZipCode.Location = New System.Drawing.Point(100, 182)
		Me.txtZipCode.Name = "txtZipCode"
		Me.txtZipCode.Size = New System.Drawing.Size(236, 20)
		Me.txtZipCode.TabIndex = 5
		Me.txtZipCode.Text = ""
		'
		'Label10
		'
		Me.Label10.Location = New System.Drawing.Point(10, 182)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(74, 14)
		Me.Label10.TabIndex = 17
		Me.Label10.Text = "Zip Code::"
		'
		'Label9
		'
		Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label9.Location = New System.Drawing.Point(12, 216)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(324, 2)
		Me.Label9.TabIndex = 15
		'
		'txtCountry
		'
		Me.txtCountry.Location = New System.Drawing.Point(100, 148)
		Me.txtCountry.Name = "txtCountry"
		Me.txtCountry.Size = New System.Drawing.Size(236, 20)
		Me.txtCountry.TabIndex = 4
		Me.txtCountry.Text = ""
		'
		'txtTelephone
		'
		Me.txtTelephone.Location = New System.Drawing.Point(100, 232)
		Me.txtTelephone.Name = "txtTelephone"
		Me.txtTelephone.Size = New System.Drawing.Size(236, 20)
		Me.txtTelephone.TabIndex = 6
		Me.txtTelephone.Text = ""
		'
		'txtState
		'
		Me.txtState.Location = New System.Drawing.Point(100, 110)
		Me.txtState.Name = "txtState"
		Me.txtState.Size = New System.Drawing.Size(236, 20)
		Me.txtState.TabIndex = 3
		Me.txtState.Text = ""
		'
		'Label6
		'
		Me.Label6.Location = New System.Drawing.Point(10, 148)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(88, 14)
		Me.Label6.TabIndex = 14
		Me.Label6.Text = "Country/Region:"
		'
		'Label7
		'
		Me.Label7.Location = New System.Drawing.Point(10, 232)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(74, 14)
		Me.Label7.TabIndex = 13
		Me.Label7.Text = "Telephone:"
		'
		'Label8
		'
		Me.Label8.Location = New System.Drawing.Point(10, 110)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(84, 14)
		Me.Label8.TabIndex = 12
		Me.Label8.Text = "State/Province:"
		'
		'txtCompanyName
		'
		Me.txtCompanyName.Location = New System.Drawing.Point(100, 14)
		Me.txtCompanyName.Name = "txtCompanyName"
		Me.txtCompanyName.Size = New System.Drawing.Size(236, 20)
		Me.txtCompanyName.TabIndex = 0
		Me.txtCompanyName.Text = ""
		'
		'txtCity
		'
		Me.txtCity.Location = New System.Drawing.Point(100, 44)
		Me.txtCity.Name = "txtCity"
		Me.txtCity.Size = New System.Drawing.Size(236, 20)
		Me.txtCity.TabIndex = 1
		Me.txtCity.Text = ""
		'
		'Label5
		'
		Me.Label5.Location = New System.Drawing.Point(10, 16)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(92, 14)
		Me.Label5.TabIndex = 4
		Me.Label5.Text = "Company Name:"
		'
		'Label4
		'
		Me.Label4.Location = New System.Drawing.Point(10, 80)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(74, 14)
		Me.Label4.TabIndex = 3
		Me.Label4.Text = "Street:"
		'
		'TabPage3
		'
		Me.TabPage3.Controls.Add(Me.cmdRefresh)
		Me.TabPage3.Controls.Add(Me.cmdImport)
		Me.TabPage3.Controls.Add(Me.cmdRemove)
		Me.TabPage3.Controls.Add(Me.cmdAdd)
		Me.TabPage3.Controls.Add(Me.GroupBox1)
		Me.TabPage3.Location = New System.Drawing.Point(4, 22)
		Me.TabPage3.Name = "TabPage3"
		Me.TabPage3.Size = New System.Drawing.Size(356, 346)
		Me.TabPage3.TabIndex = 2
		Me.TabPage3.Text = "Users"
		'
		'cmdRefresh
		'
		Me.cmdRefresh.Location = New System.Drawing.Point(192, 312)
		Me.cmdRefresh.Name = "cmdRefresh"
		Me.cmdRefresh.TabIndex = 7
		Me.cmdRefresh.Text = "&Edit"
		'
		'cmdImport
		'
		Me.cmdImport.Location = New System.Drawing.Point(280, 312)
		Me.cmdImport.Name = "cmdImport"
		Me.cmdImport.Size = New System.Drawing.Size(64, 23)
		Me.cmdImport.TabIndex = 6
		Me.cmdImport.Text = "&Import"
		'
		'cmdRemove
		'
		Me.cmdRemove.Location = New System.Drawing.Point(104, 312)
		Me.cmdRemove.Name = "cmdRemove"
		Me.cmdRemove.TabIndex = 5
		Me.cmdRemove.Text = "&Remove"
		'
		'cmdAdd
		'
		Me.cmdAdd.Location = New System.Drawing.Point(12, 312)
		Me.cmdAdd.Name = "cmdAdd"
		Me.cmdAdd.TabIndex = 4
		Me.cmdAdd.Text = "&Add"
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.lstUsers)
		Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(340, 292)
		Me.GroupBox1.TabIndex = 0
		Me.GroupBox1.TabStop = False
		'
		'lstUsers
		'
		Me.lstUsers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
		Me.lstUsers.Location = New System.Drawing.Point(8, 16)
		Me.lstUsers.Name = "lstUsers"
		Me.lstUsers.Size = New System.Drawing.Size(324, 264)
		Me.lstUsers.TabIndex = 0
		Me.lstUsers.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader1
		'
		Me.ColumnHeader1.Text = "UserName"
		Me.ColumnHeader1.Width = 91
		'
		'ColumnHeader2
		'
		Me.ColumnHeader2.Text = "Email Address"
		Me.ColumnHeader2.Width = 110
		'
		'ColumnHeader3
		'
		Me.ColumnHeader3.Text = "Title"
		Me.ColumnHeader3.Width = 118
		'
		'TabPage2
		'
		Me.TabPage2.Controls.Add(Me.Label14)
		Me.TabPage2.Controls.Add(Me.txtNotes)
		Me.TabPage2.Location = New System.Drawing.Point(4, 22)
		Me.TabPage2.Name = "TabPage2"
		Me.TabPage2.Size = New System.Drawing.Size(356, 346)
		Me.TabPage2.TabIndex = 1
		Me.TabPage2.Text = "Misc"
		Me.TabPage2.Visible = False
		'
		'Label14
		'
		Me.Label14.Location = New System.Drawing.Point(12, 14)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(74, 14)
		Me.Label14.TabIndex = 2
		Me.Label14.Text = "Notes:"
		'
		'txtNotes
		'
		Me.txtNotes.Location = New System.Drawing.Point(12, 32)
		Me.txtNotes.Name = "txtNotes"
		Me.txtNotes.Size = New System.Drawing.Size(332, 152)
		Me.txtNotes.TabIndex = 0
		Me.txtNotes.Text = ""
		'
		'cmdCancel
		'
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Location = New System.Drawing.Point(296, 392)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.TabIndex = 4
		Me.cmdCancel.Text = "&Cancel"
		'
		'cmdOK
		'
		Me.cmdOK.Location = New System.Drawing.Point(204, 392)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.TabIndex = 3
		Me.cmdOK.Text = "&OK"
		'
		'frmCompanyInfo
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(382, 421)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.TabControl1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCompanyInfo"
		Me.Text = "Company Information"
		Me.TabControl1.ResumeLayout(False)
		Me.TabPage1.ResumeLayout(False)
		Me.TabPage3.ResumeLayout(False)
		Me.GroupBox1.ResumeLayout(False)
		Me.TabPage2.ResumeLayout(False)
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
