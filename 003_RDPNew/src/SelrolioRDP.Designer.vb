<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelrolioRDP
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelrolioRDP))
        Dim LabelStyle1 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdReconnect = New System.Windows.Forms.ToolStripButton()
        Me.btn_FullScreen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.StretchingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HotKeyCaptureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblServerName = New System.Windows.Forms.ToolStripLabel()
        Me.cmdOnline = New System.Windows.Forms.ToolStripButton()
        Me.cmdOffline = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdPower = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdLogOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdShutDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdRestart = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.spacer1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblScripts = New System.Windows.Forms.ToolStripLabel()
        Me.cmdExecuteScript = New System.Windows.Forms.ToolStripButton()
        Me.cmbScripts = New System.Windows.Forms.ToolStripComboBox()
        Me.Spacer2 = New System.Windows.Forms.ToolStripLabel()
        Me.lblLocalCommands = New System.Windows.Forms.ToolStripLabel()
        Me.cmdExecuteCommands = New System.Windows.Forms.ToolStripButton()
        Me.cmbCommands = New System.Windows.Forms.ToolStripComboBox()
        Me.lblstatus = New PureComponents.EntrySet.Controls.Label()
        Me.RDP = New AxMSTSCLib.AxMsRdpClient6NotSafeForScripting()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.lblstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RDP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton2, Me.ToolStripSeparator4, Me.cmdReconnect, Me.btn_FullScreen, Me.ToolStripSeparator3, Me.ToolStripButton1, Me.ToolStripSeparator5, Me.ToolStripDropDownButton1, Me.lblServerName, Me.cmdOnline, Me.cmdOffline, Me.ToolStripSeparator1, Me.cmdPower, Me.ToolStripSeparator2, Me.spacer1, Me.lblScripts, Me.cmdExecuteScript, Me.cmbScripts, Me.Spacer2, Me.lblLocalCommands, Me.cmdExecuteCommands, Me.cmbCommands})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1179, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(65, 22)
        Me.ToolStripDropDownButton2.Text = "&Close"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'cmdReconnect
        '
        Me.cmdReconnect.Image = CType(resources.GetObject("cmdReconnect.Image"), System.Drawing.Image)
        Me.cmdReconnect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdReconnect.Name = "cmdReconnect"
        Me.cmdReconnect.Size = New System.Drawing.Size(83, 22)
        Me.cmdReconnect.Text = "Reconnect"
        '
        'btn_FullScreen
        '
        Me.btn_FullScreen.Image = CType(resources.GetObject("btn_FullScreen.Image"), System.Drawing.Image)
        Me.btn_FullScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_FullScreen.Name = "btn_FullScreen"
        Me.btn_FullScreen.Size = New System.Drawing.Size(84, 22)
        Me.btn_FullScreen.Text = "Full Screen"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(59, 22)
        Me.ToolStripButton1.Text = "Resize"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StretchingToolStripMenuItem, Me.HotKeyCaptureToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(78, 22)
        Me.ToolStripDropDownButton1.Text = "Toggles"
        '
        'StretchingToolStripMenuItem
        '
        Me.StretchingToolStripMenuItem.Checked = True
        Me.StretchingToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StretchingToolStripMenuItem.Name = "StretchingToolStripMenuItem"
        Me.StretchingToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.StretchingToolStripMenuItem.Text = "Stretching"
        '
        'HotKeyCaptureToolStripMenuItem
        '
        Me.HotKeyCaptureToolStripMenuItem.Checked = True
        Me.HotKeyCaptureToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.HotKeyCaptureToolStripMenuItem.Name = "HotKeyCaptureToolStripMenuItem"
        Me.HotKeyCaptureToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.HotKeyCaptureToolStripMenuItem.Text = "HotKey Capture"
        '
        'lblServerName
        '
        Me.lblServerName.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblServerName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblServerName.Name = "lblServerName"
        Me.lblServerName.Size = New System.Drawing.Size(0, 22)
        '
        'cmdOnline
        '
        Me.cmdOnline.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdOnline.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdOnline.Image = CType(resources.GetObject("cmdOnline.Image"), System.Drawing.Image)
        Me.cmdOnline.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdOnline.Name = "cmdOnline"
        Me.cmdOnline.Size = New System.Drawing.Size(23, 22)
        Me.cmdOnline.Text = "ToolStripButton2"
        Me.cmdOnline.ToolTipText = "Ping Responding"
        Me.cmdOnline.Visible = False
        '
        'cmdOffline
        '
        Me.cmdOffline.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdOffline.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdOffline.Image = CType(resources.GetObject("cmdOffline.Image"), System.Drawing.Image)
        Me.cmdOffline.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdOffline.Name = "cmdOffline"
        Me.cmdOffline.Size = New System.Drawing.Size(23, 22)
        Me.cmdOffline.Text = "ToolStripButton2"
        Me.cmdOffline.ToolTipText = "Ping Failed"
        Me.cmdOffline.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'cmdPower
        '
        Me.cmdPower.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdLogOff, Me.ToolStripMenuItem1, Me.cmdShutDown, Me.cmdRestart})
        Me.cmdPower.Image = CType(resources.GetObject("cmdPower.Image"), System.Drawing.Image)
        Me.cmdPower.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPower.Name = "cmdPower"
        Me.cmdPower.Size = New System.Drawing.Size(69, 22)
        Me.cmdPower.Text = "Power"
        '
        'cmdLogOff
        '
        Me.cmdLogOff.Name = "cmdLogOff"
        Me.cmdLogOff.Size = New System.Drawing.Size(132, 22)
        Me.cmdLogOff.Text = "Log Off"
        Me.cmdLogOff.Visible = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(129, 6)
        Me.ToolStripMenuItem1.Visible = False
        '
        'cmdShutDown
        '
        Me.cmdShutDown.Name = "cmdShutDown"
        Me.cmdShutDown.Size = New System.Drawing.Size(132, 22)
        Me.cmdShutDown.Text = "&Shut Down"
        '
        'cmdRestart
        '
        Me.cmdRestart.Name = "cmdRestart"
        Me.cmdRestart.Size = New System.Drawing.Size(132, 22)
        Me.cmdRestart.Text = "&Restart"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'spacer1
        '
        Me.spacer1.AutoSize = False
        Me.spacer1.Name = "spacer1"
        Me.spacer1.Size = New System.Drawing.Size(10, 22)
        '
        'lblScripts
        '
        Me.lblScripts.Name = "lblScripts"
        Me.lblScripts.Size = New System.Drawing.Size(86, 22)
        Me.lblScripts.Text = "Remote Scripts"
        '
        'cmdExecuteScript
        '
        Me.cmdExecuteScript.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdExecuteScript.Image = CType(resources.GetObject("cmdExecuteScript.Image"), System.Drawing.Image)
        Me.cmdExecuteScript.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExecuteScript.Name = "cmdExecuteScript"
        Me.cmdExecuteScript.Size = New System.Drawing.Size(23, 22)
        '
        'cmbScripts
        '
        Me.cmbScripts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbScripts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbScripts.AutoSize = False
        Me.cmbScripts.DropDownHeight = 300
        Me.cmbScripts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScripts.DropDownWidth = 300
        Me.cmbScripts.IntegralHeight = False
        Me.cmbScripts.Name = "cmbScripts"
        Me.cmbScripts.Size = New System.Drawing.Size(130, 23)
        Me.cmbScripts.Sorted = True
        '
        'Spacer2
        '
        Me.Spacer2.AutoSize = False
        Me.Spacer2.Name = "Spacer2"
        Me.Spacer2.Size = New System.Drawing.Size(10, 22)
        '
        'lblLocalCommands
        '
        Me.lblLocalCommands.Name = "lblLocalCommands"
        Me.lblLocalCommands.Size = New System.Drawing.Size(73, 22)
        Me.lblLocalCommands.Text = "Local Scripts"
        '
        'cmdExecuteCommands
        '
        Me.cmdExecuteCommands.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdExecuteCommands.Image = CType(resources.GetObject("cmdExecuteCommands.Image"), System.Drawing.Image)
        Me.cmdExecuteCommands.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExecuteCommands.Name = "cmdExecuteCommands"
        Me.cmdExecuteCommands.Size = New System.Drawing.Size(23, 22)
        Me.cmdExecuteCommands.ToolTipText = "Execute Local Command"
        '
        'cmbCommands
        '
        Me.cmbCommands.DropDownHeight = 400
        Me.cmbCommands.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCommands.DropDownWidth = 300
        Me.cmbCommands.IntegralHeight = False
        Me.cmbCommands.Name = "cmbCommands"
        Me.cmbCommands.Size = New System.Drawing.Size(130, 25)
        '
        'lblstatus
        '
        Me.lblstatus.BackColor = System.Drawing.Color.Transparent
        Me.lblstatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblstatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.lblstatus.Location = New System.Drawing.Point(0, 25)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(1179, 562)
        LabelStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(213, Byte), Integer))
        LabelStyle1.FadeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(148, Byte), Integer))
        LabelStyle1.FillStyle = PureComponents.EntrySet.FillStyle.WindowsXP
        LabelStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.lblstatus.Style = LabelStyle1
        Me.lblstatus.TabIndex = 3
        Me.lblstatus.TabStop = False
        Me.lblstatus.Text = "Connecting..."
        Me.lblstatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RDP
        '
        Me.RDP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RDP.Enabled = True
        Me.RDP.Location = New System.Drawing.Point(0, 25)
        Me.RDP.Name = "RDP"
        Me.RDP.OcxState = CType(resources.GetObject("RDP.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RDP.Size = New System.Drawing.Size(1179, 562)
        Me.RDP.TabIndex = 2
        '
        'SelrolioRDP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblstatus)
        Me.Controls.Add(Me.RDP)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "SelrolioRDP"
        Me.Size = New System.Drawing.Size(1179, 587)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.lblstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RDP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdReconnect As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents RDP As AxMSTSCLib.AxMsRdpClient6NotSafeForScripting
    Friend WithEvents lblstatus As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_FullScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents StretchingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HotKeyCaptureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblServerName As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmdOnline As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdOffline As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPower As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdShutDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdRestart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdLogOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblScripts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbScripts As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents cmdExecuteScript As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblLocalCommands As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbCommands As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents cmdExecuteCommands As System.Windows.Forms.ToolStripButton
    Friend WithEvents spacer1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Spacer2 As System.Windows.Forms.ToolStripLabel

End Class
