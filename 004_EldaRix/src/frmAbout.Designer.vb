Partial Class frmAbout
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub
  Friend WithEvents lblVersion As System.Windows.Forms.Label
  Friend WithEvents lblRegName As System.Windows.Forms.Label
  Friend WithEvents lblSerialNum As System.Windows.Forms.Label
  Friend WithEvents lnkURL As System.Windows.Forms.LinkLabel
  Friend WithEvents lblupdates As System.Windows.Forms.Label

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
    Me.lblVersion = New System.Windows.Forms.Label()
    Me.lblRegName = New System.Windows.Forms.Label()
    Me.lblSerialNum = New System.Windows.Forms.Label()
    Me.lnkURL = New System.Windows.Forms.LinkLabel()
    Me.lblupdates = New System.Windows.Forms.Label()
    Me.cmdClose = New DevComponents.DotNetBar.ButtonX()
    Me.vmdClose = New DevComponents.DotNetBar.ButtonX()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.PictureBox1 = New System.Windows.Forms.PictureBox()
    Me.Label2 = New System.Windows.Forms.Label()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'lblVersion
    '
    Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVersion.ForeColor = System.Drawing.Color.Black
    Me.lblVersion.Location = New System.Drawing.Point(241, 144)
    Me.lblVersion.Name = "lblVersion"
    Me.lblVersion.Size = New System.Drawing.Size(223, 21)
    Me.lblVersion.TabIndex = 2
    Me.lblVersion.Text = "Version xxx.xxx.xxx"
    Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'lblRegName
    '
    Me.lblRegName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblRegName.ForeColor = System.Drawing.Color.Black
    Me.lblRegName.Location = New System.Drawing.Point(241, 116)
    Me.lblRegName.Name = "lblRegName"
    Me.lblRegName.Size = New System.Drawing.Size(223, 19)
    Me.lblRegName.TabIndex = 5
    '
    'lblSerialNum
    '
    Me.lblSerialNum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblSerialNum.ForeColor = System.Drawing.Color.Black
    Me.lblSerialNum.Location = New System.Drawing.Point(241, 99)
    Me.lblSerialNum.Name = "lblSerialNum"
    Me.lblSerialNum.Size = New System.Drawing.Size(223, 17)
    Me.lblSerialNum.TabIndex = 6
    '
    'lnkURL
    '
    Me.lnkURL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lnkURL.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lnkURL.Location = New System.Drawing.Point(241, 174)
    Me.lnkURL.Name = "lnkURL"
    Me.lnkURL.Size = New System.Drawing.Size(220, 24)
    Me.lnkURL.TabIndex = 12
    Me.lnkURL.TabStop = True
    Me.lnkURL.Text = "http://www.vendor.example/venm"
    Me.lnkURL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'lblupdates
    '
    Me.lblupdates.Location = New System.Drawing.Point(199, 67)
    Me.lblupdates.Name = "lblupdates"
    Me.lblupdates.Size = New System.Drawing.Size(274, 22)
    Me.lblupdates.TabIndex = 16
    Me.lblupdates.Text = "Free upgrades for 000 days"
    Me.lblupdates.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'cmdClose
    '
    Me.cmdClose.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.cmdClose.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
    Me.cmdClose.Location = New System.Drawing.Point(389, 17)
    Me.cmdClose.Name = "cmdClose"
    Me.cmdClose.Size = New System.Drawing.Size(87, 25)
    Me.cmdClose.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
    Me.cmdClose.TabIndex = 18
    Me.cmdClose.Text = "&Close"
    '
    'vmdClose
    '
    Me.vmdClose.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.vmdClose.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
    Me.vmdClose.FadeEffect = False
    Me.vmdClose.FocusCuesEnabled = False
    Me.vmdClose.Location = New System.Drawing.Point(368, 207)
    Me.vmdClose.Name = "vmdClose"
    Me.vmdClose.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(2)
    Me.vmdClose.ShowSubItems = False
    Me.vmdClose.Size = New System.Drawing.Size(93, 24)
    Me.vmdClose.Style = CType(7, DevComponents.DotNetBar.eDotNetBarStyle)
    Me.vmdClose.TabIndex = 18
    Me.vmdClose.Text = "&Close"
    Me.vmdClose.TextColor = System.Drawing.Color.Black
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 40.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(230, 4)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(219, 63)
    Me.Label1.TabIndex = 32
    Me.Label1.Text = "Selrolio"
    '
    'PictureBox1
    '
    Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
    Me.PictureBox1.Location = New System.Drawing.Point(25, 4)
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.Size = New System.Drawing.Size(189, 208)
    Me.PictureBox1.TabIndex = 31
    Me.PictureBox1.TabStop = False
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.Color.DarkBlue
    Me.Label2.Location = New System.Drawing.Point(1, 211)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(239, 25)
    Me.Label2.TabIndex = 33
    Me.Label2.Text = "Remote Desktop Manager"
    '
    'frmAbout
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.BackColor = System.Drawing.Color.White
    Me.ClientSize = New System.Drawing.Size(473, 245)
    Me.Controls.Add(Me.vmdClose)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.lblVersion)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.PictureBox1)
    Me.Controls.Add(Me.lblupdates)
    Me.Controls.Add(Me.lnkURL)
    Me.Controls.Add(Me.lblSerialNum)
    Me.Controls.Add(Me.lblRegName)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmAbout"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "About VNCScan Console"
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents cmdClose As DevComponents.DotNetBar.ButtonX
  Friend WithEvents vmdClose As DevComponents.DotNetBar.ButtonX
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
