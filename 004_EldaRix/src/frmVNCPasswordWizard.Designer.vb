<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVNCPasswordWizard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVNCPasswordWizard))
        Me.Wizard1 = New ActiproSoftware.Wizard.Wizard()
        Me.WizardWelcomePage1 = New ActiproSoftware.Wizard.WizardWelcomePage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WizardPage1 = New ActiproSoftware.Wizard.WizardPage()
        Me.AuthGroup = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtDomain = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtWinPassword = New System.Windows.Forms.TextBox()
        Me.txtWinUserName = New System.Windows.Forms.TextBox()
        Me.chkUseAlternate = New System.Windows.Forms.RadioButton()
        Me.chkUseCurrent = New System.Windows.Forms.RadioButton()
        Me.WizardPage2 = New ActiproSoftware.Wizard.WizardPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtACL = New System.Windows.Forms.TextBox()
        Me.chkMSLogin = New System.Windows.Forms.RadioButton()
        Me.chkVNCPassword = New System.Windows.Forms.RadioButton()
        Me.chkShowDebug = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNewPassword = New System.Windows.Forms.TextBox()
        Me.WizardPage3 = New ActiproSoftware.Wizard.WizardPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lstComputers = New System.Windows.Forms.ListView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.WizardPage4 = New ActiproSoftware.Wizard.WizardPage()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lstStatus = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.Wizard1.SuspendLayout()
        Me.WizardWelcomePage1.SuspendLayout()
        Me.WizardPage1.SuspendLayout()
        Me.AuthGroup.SuspendLayout()
        Me.WizardPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.WizardPage3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.WizardPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Wizard1
        '
        Me.Wizard1.AccessibleDescription = Nothing
        Me.Wizard1.AccessibleName = Nothing
        resources.ApplyResources(Me.Wizard1, "Wizard1")
        Me.Wizard1.BackButtonBackColor = System.Drawing.SystemColors.Control
        Me.Wizard1.BackgroundImage = Nothing
        Me.Wizard1.ButtonFlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Wizard1.CancelButtonBackColor = System.Drawing.SystemColors.Control
        Me.Wizard1.Controls.Add(Me.WizardWelcomePage1)
        Me.Wizard1.Controls.Add(Me.WizardPage1)
        Me.Wizard1.Controls.Add(Me.WizardPage2)
        Me.Wizard1.Controls.Add(Me.WizardPage3)
        Me.Wizard1.Controls.Add(Me.WizardPage4)
        Me.Wizard1.FinishButtonBackColor = System.Drawing.SystemColors.Control
        Me.Wizard1.Font = Nothing
        Me.Wizard1.HeaderImage = CType(resources.GetObject("Wizard1.HeaderImage"), System.Drawing.Image)
        Me.Wizard1.HelpButtonBackColor = System.Drawing.SystemColors.Control
        Me.Wizard1.Name = "Wizard1"
        Me.Wizard1.NextButtonBackColor = System.Drawing.SystemColors.Control
        Me.Wizard1.Pages.AddRange(New ActiproSoftware.Wizard.WizardPage() {Me.WizardWelcomePage1, Me.WizardPage1, Me.WizardPage2, Me.WizardPage3, Me.WizardPage4})
        '
        'WizardWelcomePage1
        '
        Me.WizardWelcomePage1.AccessibleDescription = Nothing
        Me.WizardWelcomePage1.AccessibleName = Nothing
        resources.ApplyResources(Me.WizardWelcomePage1, "WizardWelcomePage1")
        Me.WizardWelcomePage1.BackColor = System.Drawing.SystemColors.Window
        Me.WizardWelcomePage1.BackgroundImage = Nothing
        Me.WizardWelcomePage1.Controls.Add(Me.Label3)
        Me.WizardWelcomePage1.Controls.Add(Me.Label2)
        Me.WizardWelcomePage1.Controls.Add(Me.Label1)
        Me.WizardWelcomePage1.Font = Nothing
        Me.WizardWelcomePage1.IsInteriorPage = False
        Me.WizardWelcomePage1.Name = "WizardWelcomePage1"
        Me.WizardWelcomePage1.WatermarkImage = CType(resources.GetObject("WizardWelcomePage1.WatermarkImage"), System.Drawing.Image)
        Me.WizardWelcomePage1.WatermarkImageLocation = New System.Drawing.Point(15, 18)
        Me.WizardWelcomePage1.WatermarkImageSize = New System.Drawing.Size(150, 25)
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Font = Nothing
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Font = Nothing
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'WizardPage1
        '
        Me.WizardPage1.AccessibleDescription = Nothing
        Me.WizardPage1.AccessibleName = Nothing
        resources.ApplyResources(Me.WizardPage1, "WizardPage1")
        Me.WizardPage1.BackgroundImage = Nothing
        Me.WizardPage1.Controls.Add(Me.AuthGroup)
        Me.WizardPage1.Controls.Add(Me.chkUseAlternate)
        Me.WizardPage1.Controls.Add(Me.chkUseCurrent)
        Me.WizardPage1.Font = Nothing
        Me.WizardPage1.Name = "WizardPage1"
        '
        'AuthGroup
        '
        Me.AuthGroup.AccessibleDescription = Nothing
        Me.AuthGroup.AccessibleName = Nothing
        resources.ApplyResources(Me.AuthGroup, "AuthGroup")
        Me.AuthGroup.BackgroundImage = Nothing
        Me.AuthGroup.Controls.Add(Me.Label25)
        Me.AuthGroup.Controls.Add(Me.Label17)
        Me.AuthGroup.Controls.Add(Me.txtDomain)
        Me.AuthGroup.Controls.Add(Me.Label14)
        Me.AuthGroup.Controls.Add(Me.Label15)
        Me.AuthGroup.Controls.Add(Me.txtWinPassword)
        Me.AuthGroup.Controls.Add(Me.txtWinUserName)
        Me.AuthGroup.Font = Nothing
        Me.AuthGroup.Name = "AuthGroup"
        Me.AuthGroup.TabStop = False
        '
        'Label25
        '
        Me.Label25.AccessibleDescription = Nothing
        Me.Label25.AccessibleName = Nothing
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Label17
        '
        Me.Label17.AccessibleDescription = Nothing
        Me.Label17.AccessibleName = Nothing
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'txtDomain
        '
        Me.txtDomain.AccessibleDescription = Nothing
        Me.txtDomain.AccessibleName = Nothing
        resources.ApplyResources(Me.txtDomain, "txtDomain")
        Me.txtDomain.BackgroundImage = Nothing
        Me.txtDomain.Font = Nothing
        Me.txtDomain.Name = "txtDomain"
        '
        'Label14
        '
        Me.Label14.AccessibleDescription = Nothing
        Me.Label14.AccessibleName = Nothing
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        Me.Label15.AccessibleDescription = Nothing
        Me.Label15.AccessibleName = Nothing
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'txtWinPassword
        '
        Me.txtWinPassword.AccessibleDescription = Nothing
        Me.txtWinPassword.AccessibleName = Nothing
        resources.ApplyResources(Me.txtWinPassword, "txtWinPassword")
        Me.txtWinPassword.BackgroundImage = Nothing
        Me.txtWinPassword.Font = Nothing
        Me.txtWinPassword.Name = "txtWinPassword"
        '
        'txtWinUserName
        '
        Me.txtWinUserName.AccessibleDescription = Nothing
        Me.txtWinUserName.AccessibleName = Nothing
        resources.ApplyResources(Me.txtWinUserName, "txtWinUserName")
        Me.txtWinUserName.BackgroundImage = Nothing
        Me.txtWinUserName.Font = Nothing
        Me.txtWinUserName.Name = "txtWinUserName"
        '
        'chkUseAlternate
        '
        Me.chkUseAlternate.AccessibleDescription = Nothing
        Me.chkUseAlternate.AccessibleName = Nothing
        resources.ApplyResources(Me.chkUseAlternate, "chkUseAlternate")
        Me.chkUseAlternate.BackgroundImage = Nothing
        Me.chkUseAlternate.Font = Nothing
        Me.chkUseAlternate.Name = "chkUseAlternate"
        Me.chkUseAlternate.UseVisualStyleBackColor = True
        '
        'chkUseCurrent
        '
        Me.chkUseCurrent.AccessibleDescription = Nothing
        Me.chkUseCurrent.AccessibleName = Nothing
        resources.ApplyResources(Me.chkUseCurrent, "chkUseCurrent")
        Me.chkUseCurrent.BackgroundImage = Nothing
        Me.chkUseCurrent.Checked = True
        Me.chkUseCurrent.Font = Nothing
        Me.chkUseCurrent.Name = "chkUseCurrent"
        Me.chkUseCurrent.TabStop = True
        Me.chkUseCurrent.UseVisualStyleBackColor = True
        '
        'WizardPage2
        '
        Me.WizardPage2.AccessibleDescription = Nothing
        Me.WizardPage2.AccessibleName = Nothing
        resources.ApplyResources(Me.WizardPage2, "WizardPage2")
        Me.WizardPage2.BackgroundImage = Nothing
        Me.WizardPage2.Controls.Add(Me.GroupBox3)
        Me.WizardPage2.Controls.Add(Me.chkMSLogin)
        Me.WizardPage2.Controls.Add(Me.chkVNCPassword)
        Me.WizardPage2.Controls.Add(Me.chkShowDebug)
        Me.WizardPage2.Controls.Add(Me.GroupBox1)
        Me.WizardPage2.Font = Nothing
        Me.WizardPage2.Name = "WizardPage2"
        '
        'GroupBox3
        '
        Me.GroupBox3.AccessibleDescription = Nothing
        Me.GroupBox3.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.BackgroundImage = Nothing
        Me.GroupBox3.Controls.Add(Me.txtACL)
        Me.GroupBox3.Font = Nothing
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'txtACL
        '
        Me.txtACL.AcceptsReturn = True
        Me.txtACL.AccessibleDescription = Nothing
        Me.txtACL.AccessibleName = Nothing
        resources.ApplyResources(Me.txtACL, "txtACL")
        Me.txtACL.BackgroundImage = Nothing
        Me.txtACL.Font = Nothing
        Me.txtACL.Name = "txtACL"
        '
        'chkMSLogin
        '
        Me.chkMSLogin.AccessibleDescription = Nothing
        Me.chkMSLogin.AccessibleName = Nothing
        resources.ApplyResources(Me.chkMSLogin, "chkMSLogin")
        Me.chkMSLogin.BackgroundImage = Nothing
        Me.chkMSLogin.Font = Nothing
        Me.chkMSLogin.Name = "chkMSLogin"
        Me.chkMSLogin.UseVisualStyleBackColor = True
        '
        'chkVNCPassword
        '
        Me.chkVNCPassword.AccessibleDescription = Nothing
        Me.chkVNCPassword.AccessibleName = Nothing
        resources.ApplyResources(Me.chkVNCPassword, "chkVNCPassword")
        Me.chkVNCPassword.BackgroundImage = Nothing
        Me.chkVNCPassword.Checked = True
        Me.chkVNCPassword.Font = Nothing
        Me.chkVNCPassword.Name = "chkVNCPassword"
        Me.chkVNCPassword.TabStop = True
        Me.chkVNCPassword.UseVisualStyleBackColor = True
        '
        'chkShowDebug
        '
        Me.chkShowDebug.AccessibleDescription = Nothing
        Me.chkShowDebug.AccessibleName = Nothing
        resources.ApplyResources(Me.chkShowDebug, "chkShowDebug")
        Me.chkShowDebug.BackgroundImage = Nothing
        Me.chkShowDebug.Font = Nothing
        Me.chkShowDebug.Name = "chkShowDebug"
        Me.chkShowDebug.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = Nothing
        Me.GroupBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackgroundImage = Nothing
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtNewPassword)
        Me.GroupBox1.Font = Nothing
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.AccessibleDescription = Nothing
        Me.Label5.AccessibleName = Nothing
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Font = Nothing
        Me.Label5.Name = "Label5"
        '
        'txtNewPassword
        '
        Me.txtNewPassword.AccessibleDescription = Nothing
        Me.txtNewPassword.AccessibleName = Nothing
        resources.ApplyResources(Me.txtNewPassword, "txtNewPassword")
        Me.txtNewPassword.BackgroundImage = Nothing
        Me.txtNewPassword.Font = Nothing
        Me.txtNewPassword.Name = "txtNewPassword"
        '
        'WizardPage3
        '
        Me.WizardPage3.AccessibleDescription = Nothing
        Me.WizardPage3.AccessibleName = Nothing
        resources.ApplyResources(Me.WizardPage3, "WizardPage3")
        Me.WizardPage3.BackgroundImage = Nothing
        Me.WizardPage3.Controls.Add(Me.Label4)
        Me.WizardPage3.Controls.Add(Me.GroupBox2)
        Me.WizardPage3.Font = Nothing
        Me.WizardPage3.Name = "WizardPage3"
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = Nothing
        Me.Label4.AccessibleName = Nothing
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Font = Nothing
        Me.Label4.Name = "Label4"
        '
        'GroupBox2
        '
        Me.GroupBox2.AccessibleDescription = Nothing
        Me.GroupBox2.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.BackgroundImage = Nothing
        Me.GroupBox2.Controls.Add(Me.lstComputers)
        Me.GroupBox2.Font = Nothing
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'lstComputers
        '
        Me.lstComputers.AccessibleDescription = Nothing
        Me.lstComputers.AccessibleName = Nothing
        resources.ApplyResources(Me.lstComputers, "lstComputers")
        Me.lstComputers.BackgroundImage = Nothing
        Me.lstComputers.Font = Nothing
        Me.lstComputers.LargeImageList = Me.ImageList1
        Me.lstComputers.Name = "lstComputers"
        Me.lstComputers.SmallImageList = Me.ImageList1
        Me.lstComputers.UseCompatibleStateImageBehavior = False
        Me.lstComputers.View = System.Windows.Forms.View.List
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "explorer_exe_Ico13_ico_Ico1.ico")
        '
        'WizardPage4
        '
        Me.WizardPage4.AccessibleDescription = Nothing
        Me.WizardPage4.AccessibleName = Nothing
        resources.ApplyResources(Me.WizardPage4, "WizardPage4")
        Me.WizardPage4.BackgroundImage = Nothing
        Me.WizardPage4.Controls.Add(Me.cmdPrint)
        Me.WizardPage4.Controls.Add(Me.ProgressBar1)
        Me.WizardPage4.Controls.Add(Me.lstStatus)
        Me.WizardPage4.Font = Nothing
        Me.WizardPage4.Name = "WizardPage4"
        '
        'cmdPrint
        '
        Me.cmdPrint.AccessibleDescription = Nothing
        Me.cmdPrint.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.BackgroundImage = Nothing
        Me.cmdPrint.Font = Nothing
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.AccessibleDescription = Nothing
        Me.ProgressBar1.AccessibleName = Nothing
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.BackgroundImage = Nothing
        Me.ProgressBar1.Font = Nothing
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'lstStatus
        '
        Me.lstStatus.AccessibleDescription = Nothing
        Me.lstStatus.AccessibleName = Nothing
        resources.ApplyResources(Me.lstStatus, "lstStatus")
        Me.lstStatus.BackgroundImage = Nothing
        Me.lstStatus.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lstStatus.Font = Nothing
        Me.lstStatus.Name = "lstStatus"
        Me.lstStatus.SmallImageList = Me.ImageList2
        Me.lstStatus.UseCompatibleStateImageBehavior = False
        Me.lstStatus.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "hnetwiz_dll_Ico23_ico_Ico1.ico")
        Me.ImageList2.Images.SetKeyName(1, "netplwiz_dll_Ico7_ico_Ico1.ico")
        Me.ImageList2.Images.SetKeyName(2, "shell32_dll_Ico1503_ico_Ico1.ico")
        '
        'frmVNCPasswordWizard
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.Wizard1)
        Me.Font = Nothing
        Me.Name = "frmVNCPasswordWizard"
        Me.Wizard1.ResumeLayout(False)
        Me.Wizard1.PerformLayout()
        Me.WizardWelcomePage1.ResumeLayout(False)
        Me.WizardWelcomePage1.PerformLayout()
        Me.WizardPage1.ResumeLayout(False)
        Me.WizardPage1.PerformLayout()
        Me.AuthGroup.ResumeLayout(False)
        Me.AuthGroup.PerformLayout()
        Me.WizardPage2.ResumeLayout(False)
        Me.WizardPage2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.WizardPage3.ResumeLayout(False)
        Me.WizardPage3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.WizardPage4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Wizard1 As ActiproSoftware.Wizard.Wizard
    Friend WithEvents WizardWelcomePage1 As ActiproSoftware.Wizard.WizardWelcomePage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents WizardPage1 As ActiproSoftware.Wizard.WizardPage
    Friend WithEvents chkUseCurrent As System.Windows.Forms.RadioButton
    Friend WithEvents AuthGroup As System.Windows.Forms.GroupBox
    Friend WithEvents chkUseAlternate As System.Windows.Forms.RadioButton
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtDomain As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtWinPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtWinUserName As System.Windows.Forms.TextBox
    Friend WithEvents WizardPage2 As ActiproSoftware.Wizard.WizardPage
    Friend WithEvents WizardPage3 As ActiproSoftware.Wizard.WizardPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lstComputers As System.Windows.Forms.ListView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNewPassword As System.Windows.Forms.TextBox
    Friend WithEvents WizardPage4 As ActiproSoftware.Wizard.WizardPage
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lstStatus As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents chkShowDebug As System.Windows.Forms.CheckBox
    Friend WithEvents chkVNCPassword As System.Windows.Forms.RadioButton
    Friend WithEvents chkMSLogin As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtACL As System.Windows.Forms.TextBox
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
End Class
