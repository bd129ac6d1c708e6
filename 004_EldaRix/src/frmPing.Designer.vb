<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPing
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
        Me.components = New System.ComponentModel.Container()
        Me.lblHost = New System.Windows.Forms.Label()
        Me.lstReplies = New System.Windows.Forms.ListBox()
        Me.chkOnUp = New System.Windows.Forms.CheckBox()
        Me.cmbAction = New System.Windows.Forms.ComboBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.tmPing = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblHost
        '
        Me.lblHost.Location = New System.Drawing.Point(12, 9)
        Me.lblHost.Name = "lblHost"
        Me.lblHost.Size = New System.Drawing.Size(360, 18)
        Me.lblHost.Text = "Pinging"
        '
        'lstReplies
        '
        Me.lstReplies.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstReplies.IntegralHeight = False
        Me.lstReplies.Location = New System.Drawing.Point(12, 30)
        Me.lstReplies.Name = "lstReplies"
        Me.lstReplies.Size = New System.Drawing.Size(360, 170)
        '
        'chkOnUp
        '
        Me.chkOnUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkOnUp.Location = New System.Drawing.Point(12, 208)
        Me.chkOnUp.Name = "chkOnUp"
        Me.chkOnUp.Size = New System.Drawing.Size(176, 21)
        Me.chkOnUp.Text = "When the host answers:"
        Me.chkOnUp.UseVisualStyleBackColor = True
        '
        'cmbAction
        '
        Me.cmbAction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAction.Location = New System.Drawing.Point(194, 208)
        Me.cmbAction.Name = "cmbAction"
        Me.cmbAction.Size = New System.Drawing.Size(178, 21)
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.Location = New System.Drawing.Point(12, 242)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(196, 18)
        '
        'cmdStop
        '
        Me.cmdStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStop.Location = New System.Drawing.Point(216, 238)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(75, 24)
        Me.cmdStop.Text = "Start"
        Me.cmdStop.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(297, 238)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 24)
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'tmPing
        '
        Me.tmPing.Interval = 1000
        '
        'frmPing
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(384, 272)
        Me.Controls.Add(Me.lblHost)
        Me.Controls.Add(Me.lstReplies)
        Me.Controls.Add(Me.chkOnUp)
        Me.Controls.Add(Me.cmbAction)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.cmdClose)
        Me.MinimumSize = New System.Drawing.Size(320, 220)
        Me.Name = "frmPing"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ping"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblHost As System.Windows.Forms.Label
    Friend WithEvents lstReplies As System.Windows.Forms.ListBox
    Friend WithEvents chkOnUp As System.Windows.Forms.CheckBox
    Friend WithEvents cmbAction As System.Windows.Forms.ComboBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents cmdStop As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents tmPing As System.Windows.Forms.Timer
End Class
