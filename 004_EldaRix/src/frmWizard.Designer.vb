<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizard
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlVNC = New System.Windows.Forms.Panel()
        Me.pnlWindows = New System.Windows.Forms.Panel()
        Me.lblVNC = New System.Windows.Forms.Label()
        Me.optVNCPassword = New System.Windows.Forms.RadioButton()
        Me.lblVNCPassword = New System.Windows.Forms.Label()
        Me.txtVNCPassword = New System.Windows.Forms.TextBox()
        Me.lblVNCConfirm = New System.Windows.Forms.Label()
        Me.txtVNCConfirm = New System.Windows.Forms.TextBox()
        Me.optMSLogon = New System.Windows.Forms.RadioButton()
        Me.lblMSName = New System.Windows.Forms.Label()
        Me.txtMSName = New System.Windows.Forms.TextBox()
        Me.lblMSPassword = New System.Windows.Forms.Label()
        Me.txtMSPassword = New System.Windows.Forms.TextBox()
        Me.lblWindows = New System.Windows.Forms.Label()
        Me.lblWinUser = New System.Windows.Forms.Label()
        Me.txtWinUser = New System.Windows.Forms.TextBox()
        Me.lblWinPassword = New System.Windows.Forms.Label()
        Me.txtWinPassword = New System.Windows.Forms.TextBox()
        Me.lblWinConfirm = New System.Windows.Forms.Label()
        Me.txtWinConfirm = New System.Windows.Forms.TextBox()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.pnlVNC.SuspendLayout()
        Me.pnlWindows.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlVNC
        '
        Me.pnlVNC.Controls.Add(Me.lblVNC)
        Me.pnlVNC.Controls.Add(Me.optVNCPassword)
        Me.pnlVNC.Controls.Add(Me.lblVNCPassword)
        Me.pnlVNC.Controls.Add(Me.txtVNCPassword)
        Me.pnlVNC.Controls.Add(Me.lblVNCConfirm)
        Me.pnlVNC.Controls.Add(Me.txtVNCConfirm)
        Me.pnlVNC.Controls.Add(Me.optMSLogon)
        Me.pnlVNC.Controls.Add(Me.lblMSName)
        Me.pnlVNC.Controls.Add(Me.txtMSName)
        Me.pnlVNC.Controls.Add(Me.lblMSPassword)
        Me.pnlVNC.Controls.Add(Me.txtMSPassword)
        Me.pnlVNC.Location = New System.Drawing.Point(0, 0)
        Me.pnlVNC.Size = New System.Drawing.Size(384, 200)
        Me.pnlVNC.Name = "pnlVNC"
        '
        'pnlWindows
        '
        Me.pnlWindows.Controls.Add(Me.lblWindows)
        Me.pnlWindows.Controls.Add(Me.lblWinUser)
        Me.pnlWindows.Controls.Add(Me.txtWinUser)
        Me.pnlWindows.Controls.Add(Me.lblWinPassword)
        Me.pnlWindows.Controls.Add(Me.txtWinPassword)
        Me.pnlWindows.Controls.Add(Me.lblWinConfirm)
        Me.pnlWindows.Controls.Add(Me.txtWinConfirm)
        Me.pnlWindows.Location = New System.Drawing.Point(0, 0)
        Me.pnlWindows.Size = New System.Drawing.Size(384, 200)
        Me.pnlWindows.Name = "pnlWindows"
        '
        'lblVNC
        '
        Me.lblVNC.Location = New System.Drawing.Point(12, 9)
        Me.lblVNC.Size = New System.Drawing.Size(360, 32)
        Me.lblVNC.Text = "Step 1 of 2: the default VNC logon, used where a group or computer has none of its own."
        Me.lblVNC.Name = "lblVNC"
        '
        'optVNCPassword
        '
        Me.optVNCPassword.Location = New System.Drawing.Point(12, 44)
        Me.optVNCPassword.Size = New System.Drawing.Size(300, 21)
        Me.optVNCPassword.Text = "VNC password"
        Me.optVNCPassword.UseVisualStyleBackColor = True
        Me.optVNCPassword.Name = "optVNCPassword"
        '
        'lblVNCPassword
        '
        Me.lblVNCPassword.Location = New System.Drawing.Point(30, 71)
        Me.lblVNCPassword.Size = New System.Drawing.Size(100, 18)
        Me.lblVNCPassword.Text = "Password:"
        Me.lblVNCPassword.Name = "lblVNCPassword"
        '
        'txtVNCPassword
        '
        Me.txtVNCPassword.Location = New System.Drawing.Point(134, 68)
        Me.txtVNCPassword.Size = New System.Drawing.Size(238, 20)
        Me.txtVNCPassword.UseSystemPasswordChar = True
        Me.txtVNCPassword.Name = "txtVNCPassword"
        '
        'lblVNCConfirm
        '
        Me.lblVNCConfirm.Location = New System.Drawing.Point(30, 97)
        Me.lblVNCConfirm.Size = New System.Drawing.Size(100, 18)
        Me.lblVNCConfirm.Text = "Confirm:"
        Me.lblVNCConfirm.Name = "lblVNCConfirm"
        '
        'txtVNCConfirm
        '
        Me.txtVNCConfirm.Location = New System.Drawing.Point(134, 94)
        Me.txtVNCConfirm.Size = New System.Drawing.Size(238, 20)
        Me.txtVNCConfirm.UseSystemPasswordChar = True
        Me.txtVNCConfirm.Name = "txtVNCConfirm"
        '
        'optMSLogon
        '
        Me.optMSLogon.Location = New System.Drawing.Point(12, 122)
        Me.optMSLogon.Size = New System.Drawing.Size(300, 21)
        Me.optMSLogon.Text = "Windows (MS) logon"
        Me.optMSLogon.UseVisualStyleBackColor = True
        Me.optMSLogon.Name = "optMSLogon"
        '
        'lblMSName
        '
        Me.lblMSName.Location = New System.Drawing.Point(30, 149)
        Me.lblMSName.Size = New System.Drawing.Size(100, 18)
        Me.lblMSName.Text = "User name:"
        Me.lblMSName.Name = "lblMSName"
        '
        'txtMSName
        '
        Me.txtMSName.Location = New System.Drawing.Point(134, 146)
        Me.txtMSName.Size = New System.Drawing.Size(238, 20)
        Me.txtMSName.Name = "txtMSName"
        '
        'lblMSPassword
        '
        Me.lblMSPassword.Location = New System.Drawing.Point(30, 175)
        Me.lblMSPassword.Size = New System.Drawing.Size(100, 18)
        Me.lblMSPassword.Text = "Password:"
        Me.lblMSPassword.Name = "lblMSPassword"
        '
        'txtMSPassword
        '
        Me.txtMSPassword.Location = New System.Drawing.Point(134, 172)
        Me.txtMSPassword.Size = New System.Drawing.Size(238, 20)
        Me.txtMSPassword.UseSystemPasswordChar = True
        Me.txtMSPassword.Name = "txtMSPassword"
        '
        'lblWindows
        '
        Me.lblWindows.Location = New System.Drawing.Point(12, 9)
        Me.lblWindows.Size = New System.Drawing.Size(360, 44)
        Me.lblWindows.Text = "Step 2 of 2: the default Windows account (DOMAIN\user), used on remote computers where a group or computer has none of its own."
        Me.lblWindows.Name = "lblWindows"
        '
        'lblWinUser
        '
        Me.lblWinUser.Location = New System.Drawing.Point(12, 63)
        Me.lblWinUser.Size = New System.Drawing.Size(100, 18)
        Me.lblWinUser.Text = "User name:"
        Me.lblWinUser.Name = "lblWinUser"
        '
        'txtWinUser
        '
        Me.txtWinUser.Location = New System.Drawing.Point(116, 60)
        Me.txtWinUser.Size = New System.Drawing.Size(256, 20)
        Me.txtWinUser.Name = "txtWinUser"
        '
        'lblWinPassword
        '
        Me.lblWinPassword.Location = New System.Drawing.Point(12, 89)
        Me.lblWinPassword.Size = New System.Drawing.Size(100, 18)
        Me.lblWinPassword.Text = "Password:"
        Me.lblWinPassword.Name = "lblWinPassword"
        '
        'txtWinPassword
        '
        Me.txtWinPassword.Location = New System.Drawing.Point(116, 86)
        Me.txtWinPassword.Size = New System.Drawing.Size(256, 20)
        Me.txtWinPassword.UseSystemPasswordChar = True
        Me.txtWinPassword.Name = "txtWinPassword"
        '
        'lblWinConfirm
        '
        Me.lblWinConfirm.Location = New System.Drawing.Point(12, 115)
        Me.lblWinConfirm.Size = New System.Drawing.Size(100, 18)
        Me.lblWinConfirm.Text = "Confirm:"
        Me.lblWinConfirm.Name = "lblWinConfirm"
        '
        'txtWinConfirm
        '
        Me.txtWinConfirm.Location = New System.Drawing.Point(116, 112)
        Me.txtWinConfirm.Size = New System.Drawing.Size(256, 20)
        Me.txtWinConfirm.UseSystemPasswordChar = True
        Me.txtWinConfirm.Name = "txtWinConfirm"
        '
        'cmdBack
        '
        Me.cmdBack.Location = New System.Drawing.Point(135, 208)
        Me.cmdBack.Size = New System.Drawing.Size(75, 24)
        Me.cmdBack.Text = "< Back"
        Me.cmdBack.UseVisualStyleBackColor = True
        Me.cmdBack.Name = "cmdBack"
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(216, 208)
        Me.cmdNext.Size = New System.Drawing.Size(75, 24)
        Me.cmdNext.Text = "Next >"
        Me.cmdNext.UseVisualStyleBackColor = True
        Me.cmdNext.Name = "cmdNext"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(297, 208)
        Me.cmdCancel.Size = New System.Drawing.Size(75, 24)
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        Me.cmdCancel.Name = "cmdCancel"
        '
        'frmWizard
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(384, 242)
        Me.Controls.Add(Me.pnlVNC)
        Me.Controls.Add(Me.pnlWindows)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Passwords Wizard"
        Me.pnlVNC.ResumeLayout(False)
        Me.pnlVNC.PerformLayout()
        Me.pnlWindows.ResumeLayout(False)
        Me.pnlWindows.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlVNC As System.Windows.Forms.Panel
    Friend WithEvents pnlWindows As System.Windows.Forms.Panel
    Friend WithEvents lblVNC As System.Windows.Forms.Label
    Friend WithEvents optVNCPassword As System.Windows.Forms.RadioButton
    Friend WithEvents lblVNCPassword As System.Windows.Forms.Label
    Friend WithEvents txtVNCPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblVNCConfirm As System.Windows.Forms.Label
    Friend WithEvents txtVNCConfirm As System.Windows.Forms.TextBox
    Friend WithEvents optMSLogon As System.Windows.Forms.RadioButton
    Friend WithEvents lblMSName As System.Windows.Forms.Label
    Friend WithEvents txtMSName As System.Windows.Forms.TextBox
    Friend WithEvents lblMSPassword As System.Windows.Forms.Label
    Friend WithEvents txtMSPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblWindows As System.Windows.Forms.Label
    Friend WithEvents lblWinUser As System.Windows.Forms.Label
    Friend WithEvents txtWinUser As System.Windows.Forms.TextBox
    Friend WithEvents lblWinPassword As System.Windows.Forms.Label
    Friend WithEvents txtWinPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblWinConfirm As System.Windows.Forms.Label
    Friend WithEvents txtWinConfirm As System.Windows.Forms.TextBox
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
