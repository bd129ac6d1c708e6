<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRebootWizard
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRebootWizard))
        Me.Wizard1 = New ActiproSoftware.Wizard.Wizard
        Me.WizardWelcomePage1 = New ActiproSoftware.Wizard.WizardWelcomePage
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.WizardPage1 = New ActiproSoftware.Wizard.WizardPage
        Me.AuthGroup = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtDomain = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtWinPassword = New System.Windows.Forms.TextBox
        Me.txtWinUserName = New System.Windows.Forms.TextBox
        Me.chkUseAlternate = New System.Windows.Forms.RadioButton
        Me.chkUseCurrent = New System.Windows.Forms.RadioButton
        Me.WizardPage2 = New ActiproSoftware.Wizard.WizardPage
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkShutDown = New System.Windows.Forms.RadioButton
        Me.chkNormalMode = New System.Windows.Forms.RadioButton
        Me.chkSafeMode = New System.Windows.Forms.RadioButton
        Me.WizardPage5 = New ActiproSoftware.Wizard.WizardPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSeconds = New System.Windows.Forms.NumericUpDown
        Me.txtMessage = New System.Windows.Forms.RichTextBox
        Me.chkDisplayMessage = New System.Windows.Forms.CheckBox
        Me.WizardPage3 = New ActiproSoftware.Wizard.WizardPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.chkSchedule = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txthr = New System.Windows.Forms.DomainUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtMin = New System.Windows.Forms.DomainUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkPing = New System.Windows.Forms.CheckBox
        Me.chkAllowCancel = New System.Windows.Forms.CheckBox
        Me.chkForce = New System.Windows.Forms.CheckBox
        Me.WizardPage4 = New ActiproSoftware.Wizard.WizardPage
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lstComputers = New System.Windows.Forms.ListView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Wizard1.SuspendLayout()
        Me.WizardWelcomePage1.SuspendLayout()
        Me.WizardPage1.SuspendLayout()
        Me.AuthGroup.SuspendLayout()
        Me.WizardPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.WizardPage5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtSeconds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardPage3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.WizardPage4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Wizard1
        '
        Me.Wizard1.BackButtonBackColor = System.Drawing.SystemColors.Control
        Me.Wizard1.ButtonFlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Wizard1.CancelButtonBackColor = System.Drawing.SystemColors.Control
        Me.Wizard1.Controls.Add(Me.WizardWelcomePage1)
        Me.Wizard1.Controls.Add(Me.WizardPage1)
        Me.Wizard1.Controls.Add(Me.WizardPage2)
        Me.Wizard1.Controls.Add(Me.WizardPage5)
        Me.Wizard1.Controls.Add(Me.WizardPage3)
        Me.Wizard1.Controls.Add(Me.WizardPage4)
        resources.ApplyResources(Me.Wizard1, "Wizard1")
        Me.Wizard1.FinishButtonBackColor = System.Drawing.SystemColors.Control
        Me.Wizard1.HeaderImage = CType(resources.GetObject("Wizard1.HeaderImage"), System.Drawing.Image)
        Me.Wizard1.HelpButtonBackColor = System.Drawing.SystemColors.Control
        Me.Wizard1.Name = "Wizard1"
        Me.Wizard1.NextButtonBackColor = System.Drawing.SystemColors.Control
        Me.Wizard1.Pages.AddRange(New ActiproSoftware.Wizard.WizardPage() {Me.WizardWelcomePage1, Me.WizardPage1, Me.WizardPage2, Me.WizardPage5, Me.WizardPage3, Me.WizardPage4})
        '
        'WizardWelcomePage1
        '
        Me.WizardWelcomePage1.BackColor = System.Drawing.SystemColors.Window
        Me.WizardWelcomePage1.Controls.Add(Me.Label3)
        Me.WizardWelcomePage1.Controls.Add(Me.Label2)
        Me.WizardWelcomePage1.Controls.Add(Me.Label1)
        Me.WizardWelcomePage1.IsInteriorPage = False
        resources.ApplyResources(Me.WizardWelcomePage1, "WizardWelcomePage1")
        Me.WizardWelcomePage1.Name = "WizardWelcomePage1"
        Me.WizardWelcomePage1.WatermarkImage = CType(resources.GetObject("WizardWelcomePage1.WatermarkImage"), System.Drawing.Image)
        Me.WizardWelcomePage1.WatermarkImageSize = New System.Drawing.Size(32, 32)
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'WizardPage1
        '
        Me.WizardPage1.Controls.Add(Me.AuthGroup)
        Me.WizardPage1.Controls.Add(Me.chkUseAlternate)
        Me.WizardPage1.Controls.Add(Me.chkUseCurrent)
        resources.ApplyResources(Me.WizardPage1, "WizardPage1")
        Me.WizardPage1.Name = "WizardPage1"
        '
        'AuthGroup
        '
        Me.AuthGroup.Controls.Add(Me.Label25)
        Me.AuthGroup.Controls.Add(Me.Label17)
        Me.AuthGroup.Controls.Add(Me.txtDomain)
        Me.AuthGroup.Controls.Add(Me.Label14)
        Me.AuthGroup.Controls.Add(Me.Label15)
        Me.AuthGroup.Controls.Add(Me.txtWinPassword)
        Me.AuthGroup.Controls.Add(Me.txtWinUserName)
        resources.ApplyResources(Me.AuthGroup, "AuthGroup")
        Me.AuthGroup.Name = "AuthGroup"
        Me.AuthGroup.TabStop = False
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'txtDomain
        '
        resources.ApplyResources(Me.txtDomain, "txtDomain")
        Me.txtDomain.Name = "txtDomain"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'txtWinPassword
        '
        resources.ApplyResources(Me.txtWinPassword, "txtWinPassword")
        Me.txtWinPassword.Name = "txtWinPassword"
        '
        'txtWinUserName
        '
        resources.ApplyResources(Me.txtWinUserName, "txtWinUserName")
        Me.txtWinUserName.Name = "txtWinUserName"
        '
        'chkUseAlternate
        '
        resources.ApplyResources(Me.chkUseAlternate, "chkUseAlternate")
        Me.chkUseAlternate.Name = "chkUseAlternate"
        Me.chkUseAlternate.UseVisualStyleBackColor = True
        '
        'chkUseCurrent
        '
        resources.ApplyResources(Me.chkUseCurrent, "chkUseCurrent")
        Me.chkUseCurrent.Checked = True
        Me.chkUseCurrent.Name = "chkUseCurrent"
        Me.chkUseCurrent.TabStop = True
        Me.chkUseCurrent.UseVisualStyleBackColor = True
        '
        'WizardPage2
        '
        Me.WizardPage2.Controls.Add(Me.Label4)
        Me.WizardPage2.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.WizardPage2, "WizardPage2")
        Me.WizardPage2.Name = "WizardPage2"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkShutDown)
        Me.GroupBox2.Controls.Add(Me.chkNormalMode)
        Me.GroupBox2.Controls.Add(Me.chkSafeMode)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chkShutDown
        '
        resources.ApplyResources(Me.chkShutDown, "chkShutDown")
        Me.chkShutDown.Name = "chkShutDown"
        '
        'chkNormalMode
        '
        Me.chkNormalMode.Checked = True
        resources.ApplyResources(Me.chkNormalMode, "chkNormalMode")
        Me.chkNormalMode.Name = "chkNormalMode"
        Me.chkNormalMode.TabStop = True
        '
        'chkSafeMode
        '
        resources.ApplyResources(Me.chkSafeMode, "chkSafeMode")
        Me.chkSafeMode.Name = "chkSafeMode"
        '
        'WizardPage5
        '
        Me.WizardPage5.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.WizardPage5, "WizardPage5")
        Me.WizardPage5.Name = "WizardPage5"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtSeconds)
        Me.GroupBox1.Controls.Add(Me.txtMessage)
        Me.GroupBox1.Controls.Add(Me.chkDisplayMessage)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtSeconds
        '
        resources.ApplyResources(Me.txtSeconds, "txtSeconds")
        Me.txtSeconds.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtSeconds.Name = "txtSeconds"
        Me.txtSeconds.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'txtMessage
        '
        resources.ApplyResources(Me.txtMessage, "txtMessage")
        Me.txtMessage.Name = "txtMessage"
        '
        'chkDisplayMessage
        '
        resources.ApplyResources(Me.chkDisplayMessage, "chkDisplayMessage")
        Me.chkDisplayMessage.Name = "chkDisplayMessage"
        '
        'WizardPage3
        '
        Me.WizardPage3.Controls.Add(Me.GroupBox5)
        Me.WizardPage3.Controls.Add(Me.GroupBox3)
        resources.ApplyResources(Me.WizardPage3, "WizardPage3")
        Me.WizardPage3.Name = "WizardPage3"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkSchedule)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.txthr)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.txtMin)
        Me.GroupBox5.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'chkSchedule
        '
        resources.ApplyResources(Me.chkSchedule, "chkSchedule")
        Me.chkSchedule.Name = "chkSchedule"
        Me.chkSchedule.UseVisualStyleBackColor = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txthr
        '
        resources.ApplyResources(Me.txthr, "txthr")
        Me.txthr.Name = "txthr"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtMin
        '
        resources.ApplyResources(Me.txtMin, "txtMin")
        Me.txtMin.Name = "txtMin"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkPing)
        Me.GroupBox3.Controls.Add(Me.chkAllowCancel)
        Me.GroupBox3.Controls.Add(Me.chkForce)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'chkPing
        '
        resources.ApplyResources(Me.chkPing, "chkPing")
        Me.chkPing.Checked = True
        Me.chkPing.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPing.Name = "chkPing"
        '
        'chkAllowCancel
        '
        resources.ApplyResources(Me.chkAllowCancel, "chkAllowCancel")
        Me.chkAllowCancel.Name = "chkAllowCancel"
        '
        'chkForce
        '
        Me.chkForce.Checked = True
        Me.chkForce.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkForce, "chkForce")
        Me.chkForce.Name = "chkForce"
        '
        'WizardPage4
        '
        Me.WizardPage4.Controls.Add(Me.ProgressBar1)
        Me.WizardPage4.Controls.Add(Me.GroupBox4)
        resources.ApplyResources(Me.WizardPage4, "WizardPage4")
        Me.WizardPage4.Name = "WizardPage4"
        '
        'ProgressBar1
        '
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lstComputers)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'lstComputers
        '
        resources.ApplyResources(Me.lstComputers, "lstComputers")
        Me.lstComputers.Name = "lstComputers"
        Me.lstComputers.SmallImageList = Me.ImageList1
        Me.lstComputers.UseCompatibleStateImageBehavior = False
        Me.lstComputers.View = System.Windows.Forms.View.List
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'frmRebootWizard
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Wizard1)
        Me.Name = "frmRebootWizard"
        Me.Wizard1.ResumeLayout(False)
        Me.Wizard1.PerformLayout()
        Me.WizardWelcomePage1.ResumeLayout(False)
        Me.WizardWelcomePage1.PerformLayout()
        Me.WizardPage1.ResumeLayout(False)
        Me.WizardPage1.PerformLayout()
        Me.AuthGroup.ResumeLayout(False)
        Me.AuthGroup.PerformLayout()
        Me.WizardPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.WizardPage5.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtSeconds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardPage3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.WizardPage4.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Wizard1 As ActiproSoftware.Wizard.Wizard
    Friend WithEvents WizardWelcomePage1 As ActiproSoftware.Wizard.WizardWelcomePage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents WizardPage1 As ActiproSoftware.Wizard.WizardPage
    Friend WithEvents AuthGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtDomain As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtWinPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtWinUserName As System.Windows.Forms.TextBox
    Friend WithEvents chkUseAlternate As System.Windows.Forms.RadioButton
    Friend WithEvents chkUseCurrent As System.Windows.Forms.RadioButton
    Friend WithEvents WizardPage2 As ActiproSoftware.Wizard.WizardPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkShutDown As System.Windows.Forms.RadioButton
    Friend WithEvents chkNormalMode As System.Windows.Forms.RadioButton
    Friend WithEvents chkSafeMode As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents WizardPage3 As ActiproSoftware.Wizard.WizardPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkForce As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowCancel As System.Windows.Forms.CheckBox
    Friend WithEvents WizardPage4 As ActiproSoftware.Wizard.WizardPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lstComputers As System.Windows.Forms.ListView
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents WizardPage5 As ActiproSoftware.Wizard.WizardPage
    Friend WithEvents chkSchedule As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtMin As System.Windows.Forms.DomainUpDown
    Friend WithEvents txthr As System.Windows.Forms.DomainUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSeconds As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtMessage As System.Windows.Forms.RichTextBox
    Friend WithEvents chkDisplayMessage As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPing As System.Windows.Forms.CheckBox
End Class
