<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelrolioBrowser
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelrolioBrowser))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdBack = New System.Windows.Forms.ToolStripButton()
        Me.cmdForward = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.txtAddress = New System.Windows.Forms.ToolStripTextBox()
        Me.Browser = New AxSHDocVw.AxWebBrowser()
        Me.Brs2 = New AxSHDocVw.AxWebBrowser()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.Browser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Brs2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdBack, Me.cmdForward, Me.ToolStripButton3, Me.ToolStripButton1, Me.ToolStripLabel1, Me.txtAddress})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(981, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdBack
        '
        Me.cmdBack.Image = CType(resources.GetObject("cmdBack.Image"), System.Drawing.Image)
        Me.cmdBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(52, 22)
        Me.cmdBack.Text = "Back"
        Me.cmdBack.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdForward
        '
        Me.cmdForward.Image = CType(resources.GetObject("cmdForward.Image"), System.Drawing.Image)
        Me.cmdForward.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdForward.Name = "cmdForward"
        Me.cmdForward.Size = New System.Drawing.Size(70, 22)
        Me.cmdForward.Text = "Forward"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(60, 22)
        Me.ToolStripButton3.Text = "Home"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(66, 22)
        Me.ToolStripButton1.Text = "Refresh"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(52, 22)
        Me.ToolStripLabel1.Text = "Address:"
        Me.ToolStripLabel1.Visible = False
        '
        'txtAddress
        '
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(300, 25)
        Me.txtAddress.Visible = False
        '
        'Browser
        '
        Me.Browser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Browser.Enabled = True
        Me.Browser.Location = New System.Drawing.Point(0, 25)
        Me.Browser.OcxState = CType(resources.GetObject("Browser.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Browser.Size = New System.Drawing.Size(981, 699)
        Me.Browser.TabIndex = 1
        '
        'Brs2
        '
        Me.Brs2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Brs2.Enabled = True
        Me.Brs2.Location = New System.Drawing.Point(0, 25)
        Me.Brs2.OcxState = CType(resources.GetObject("Brs2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Brs2.Size = New System.Drawing.Size(981, 699)
        Me.Brs2.TabIndex = 2
        Me.Brs2.Visible = False
        '
        'SelrolioBrowser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Brs2)
        Me.Controls.Add(Me.Browser)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "SelrolioBrowser"
        Me.Size = New System.Drawing.Size(981, 724)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.Browser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Brs2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdForward As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtAddress As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Browser As AxSHDocVw.AxWebBrowser
    Friend WithEvents Brs2 As AxSHDocVw.AxWebBrowser

End Class
