<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeployVNC
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeployVNC))
        Me.chkDeployVideoDriver = New System.Windows.Forms.CheckBox()
        Me.chkAddComputers = New System.Windows.Forms.CheckBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.txtUserName = New NCI.Windows.Controls.PromptedTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtpPassword = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.txtAddComputer = New NCI.Windows.Controls.PromptedTextBox()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.cmdAddComputer = New System.Windows.Forms.Button()
        Me.lstSelected = New System.Windows.Forms.ListBox()
        Me.cmbGroups = New System.Windows.Forms.ComboBox()
        Me.chkNoIcons = New System.Windows.Forms.CheckBox()
        Me.cmdPush = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmbProfiles = New System.Windows.Forms.ComboBox()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkViewer = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkDeployVideoDriver
        '
        Me.chkDeployVideoDriver.BackColor = System.Drawing.Color.Transparent
        Me.chkDeployVideoDriver.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDeployVideoDriver.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.chkDeployVideoDriver.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkDeployVideoDriver.Location = New System.Drawing.Point(22, 66)
        Me.chkDeployVideoDriver.Name = "chkDeployVideoDriver"
        Me.chkDeployVideoDriver.Size = New System.Drawing.Size(296, 20)
        Me.chkDeployVideoDriver.TabIndex = 5
        Me.chkDeployVideoDriver.Text = "Deploy UltraVNC Video Driver"
        Me.chkDeployVideoDriver.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkDeployVideoDriver.UseVisualStyleBackColor = False
        '
        'chkAddComputers
        '
        Me.chkAddComputers.AutoSize = True
        Me.chkAddComputers.BackColor = System.Drawing.Color.Transparent
        Me.chkAddComputers.Checked = True
        Me.chkAddComputers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAddComputers.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkAddComputers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chkAddComputers.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkAddComputers.Location = New System.Drawing.Point(9, 62)
        Me.chkAddComputers.Name = "chkAddComputers"
        Me.chkAddComputers.Size = New System.Drawing.Size(139, 17)
        Me.chkAddComputers.TabIndex = 18
        Me.chkAddComputers.Text = "Add computers to group:"
        Me.chkAddComputers.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.chkAddComputers.UseVisualStyleBackColor = False
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.txtUserName)
        Me.GroupBox13.Controls.Add(Me.Label19)
        Me.GroupBox13.Controls.Add(Me.txtpPassword)
        Me.GroupBox13.Controls.Add(Me.Label10)
        Me.GroupBox13.Controls.Add(Me.Label9)
        Me.GroupBox13.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(326, 180)
        Me.GroupBox13.TabIndex = 22
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Admin Login"
        '
        'txtUserName
        '
        Me.txtUserName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUserName.FocusSelect = True
        Me.txtUserName.Location = New System.Drawing.Point(75, 97)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.PromptFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserName.PromptForeColor = System.Drawing.SystemColors.GrayText
        Me.txtUserName.PromptText = "domain\username"
        Me.txtUserName.Size = New System.Drawing.Size(242, 20)
        Me.txtUserName.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(12, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(305, 63)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "Please enter a valid Administrative username and password for the remote computer" & _
            "s.  It will need access to the \\computername\c$ share for each PC in the list."
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtpPassword
        '
        Me.txtpPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtpPassword.Location = New System.Drawing.Point(75, 130)
        Me.txtpPassword.Name = "txtpPassword"
        Me.txtpPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpPassword.Size = New System.Drawing.Size(242, 20)
        Me.txtpPassword.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(13, 100)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "UserName:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(13, 133)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Password:"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txtAddComputer)
        Me.GroupBox10.Controls.Add(Me.cmdRemove)
        Me.GroupBox10.Controls.Add(Me.cmdAddComputer)
        Me.GroupBox10.Controls.Add(Me.lstSelected)
        Me.GroupBox10.Location = New System.Drawing.Point(344, 12)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.GroupBox10.Size = New System.Drawing.Size(236, 397)
        Me.GroupBox10.TabIndex = 21
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Selected Computer(s)"
        '
        'txtAddComputer
        '
        Me.txtAddComputer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAddComputer.FocusSelect = True
        Me.txtAddComputer.Location = New System.Drawing.Point(77, 342)
        Me.txtAddComputer.Name = "txtAddComputer"
        Me.txtAddComputer.PromptFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddComputer.PromptForeColor = System.Drawing.SystemColors.GrayText
        Me.txtAddComputer.PromptText = "HostName or IPAddress"
        Me.txtAddComputer.Size = New System.Drawing.Size(153, 20)
        Me.txtAddComputer.TabIndex = 23
        '
        'cmdRemove
        '
        Me.cmdRemove.Location = New System.Drawing.Point(9, 368)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(221, 20)
        Me.cmdRemove.TabIndex = 2
        Me.cmdRemove.Text = "&Remove"
        Me.cmdRemove.UseVisualStyleBackColor = True
        '
        'cmdAddComputer
        '
        Me.cmdAddComputer.Location = New System.Drawing.Point(9, 342)
        Me.cmdAddComputer.Name = "cmdAddComputer"
        Me.cmdAddComputer.Size = New System.Drawing.Size(62, 20)
        Me.cmdAddComputer.TabIndex = 1
        Me.cmdAddComputer.Text = "&Add"
        Me.cmdAddComputer.UseVisualStyleBackColor = True
        '
        'lstSelected
        '
        Me.lstSelected.Location = New System.Drawing.Point(6, 16)
        Me.lstSelected.Name = "lstSelected"
        Me.lstSelected.Size = New System.Drawing.Size(224, 316)
        Me.lstSelected.TabIndex = 0
        '
        'cmbGroups
        '
        Me.cmbGroups.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroups.Location = New System.Drawing.Point(18, 85)
        Me.cmbGroups.Name = "cmbGroups"
        Me.cmbGroups.Size = New System.Drawing.Size(299, 21)
        Me.cmbGroups.TabIndex = 19
        '
        'chkNoIcons
        '
        Me.chkNoIcons.BackColor = System.Drawing.Color.Transparent
        Me.chkNoIcons.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNoIcons.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.chkNoIcons.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkNoIcons.Location = New System.Drawing.Point(22, 41)
        Me.chkNoIcons.Name = "chkNoIcons"
        Me.chkNoIcons.Size = New System.Drawing.Size(296, 20)
        Me.chkNoIcons.TabIndex = 4
        Me.chkNoIcons.Text = "Do not copy start menu icons"
        Me.chkNoIcons.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkNoIcons.UseVisualStyleBackColor = False
        '
        'cmdPush
        '
        Me.cmdPush.Location = New System.Drawing.Point(344, 423)
        Me.cmdPush.Name = "cmdPush"
        Me.cmdPush.Size = New System.Drawing.Size(138, 30)
        Me.cmdPush.TabIndex = 25
        Me.cmdPush.Text = "&Deploy"
        Me.cmdPush.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(491, 423)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(83, 30)
        Me.cmdCancel.TabIndex = 26
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmbProfiles
        '
        Me.cmbProfiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProfiles.Location = New System.Drawing.Point(18, 35)
        Me.cmbProfiles.Name = "cmbProfiles"
        Me.cmbProfiles.Size = New System.Drawing.Size(299, 21)
        Me.cmbProfiles.TabIndex = 27
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Location = New System.Drawing.Point(6, 16)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(75, 13)
        Me.lbl1.TabIndex = 28
        Me.lbl1.Text = "Deploy Profile:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Location = New System.Drawing.Point(256, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "New Profile"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(42, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(275, 13)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "* May cause the remote screen to blank out for a second"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkViewer)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.chkNoIcons)
        Me.GroupBox1.Controls.Add(Me.chkDeployVideoDriver)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 198)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(326, 134)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Deployment Options"
        '
        'chkViewer
        '
        Me.chkViewer.BackColor = System.Drawing.Color.Transparent
        Me.chkViewer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkViewer.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.chkViewer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkViewer.Location = New System.Drawing.Point(22, 18)
        Me.chkViewer.Name = "chkViewer"
        Me.chkViewer.Size = New System.Drawing.Size(296, 20)
        Me.chkViewer.TabIndex = 3
        Me.chkViewer.Text = "Include VNC Viewer"
        Me.chkViewer.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkViewer.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(42, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(180, 13)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "* Makes screen draws happen faster"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbGroups)
        Me.GroupBox2.Controls.Add(Me.lbl1)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.chkAddComputers)
        Me.GroupBox2.Controls.Add(Me.cmbProfiles)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 338)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(326, 121)
        Me.GroupBox2.TabIndex = 33
        Me.GroupBox2.TabStop = False
        '
        'frmDeployVNC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(588, 471)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdPush)
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.GroupBox10)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmDeployVNC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selrolio VNC Deployment Tool"
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkDeployVideoDriver As System.Windows.Forms.CheckBox
    Friend WithEvents chkAddComputers As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents txtpPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents lstSelected As System.Windows.Forms.ListBox
    Friend WithEvents cmbGroups As System.Windows.Forms.ComboBox
    Friend WithEvents chkNoIcons As System.Windows.Forms.CheckBox
    Friend WithEvents cmdPush As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmbProfiles As System.Windows.Forms.ComboBox
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkViewer As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents cmdAddComputer As System.Windows.Forms.Button
    Friend WithEvents txtAddComputer As NCI.Windows.Controls.PromptedTextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtUserName As NCI.Windows.Controls.PromptedTextBox
End Class
