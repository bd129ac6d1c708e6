<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAuth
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
    Dim GroupBoxStyle1 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
    Dim GroupBoxHeaderStyle1 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAuth))
    Me.GroupBox1 = New PureComponents.EntrySet.Controls.GroupBox()
    Me.cmbAccounts = New System.Windows.Forms.ComboBox()
    Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
    Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
    Me.AddVNCAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.AddWindowsAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
    Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
    Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.GroupBox1.SuspendLayout()
    Me.ToolStrip1.SuspendLayout()
    Me.SuspendLayout()
    '
    'GroupBox1
    '
    Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupBox1.Controls.Add(Me.cmbAccounts)
    Me.GroupBox1.Location = New System.Drawing.Point(12, 28)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(510, 60)
    GroupBoxStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
    GroupBoxStyle1.HeaderStyle = GroupBoxHeaderStyle1
    Me.GroupBox1.Style = GroupBoxStyle1
    Me.GroupBox1.TabIndex = 2
    Me.GroupBox1.Text = "Saved Credentials"
    '
    'cmbAccounts
    '
    Me.cmbAccounts.FormattingEnabled = True
    Me.cmbAccounts.Location = New System.Drawing.Point(16, 27)
    Me.cmbAccounts.Name = "cmbAccounts"
    Me.cmbAccounts.Size = New System.Drawing.Size(491, 21)
    Me.cmbAccounts.TabIndex = 0
    '
    'ToolStrip1
    '
    Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1})
    Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
    Me.ToolStrip1.Name = "ToolStrip1"
    Me.ToolStrip1.Size = New System.Drawing.Size(534, 25)
    Me.ToolStrip1.TabIndex = 6
    Me.ToolStrip1.Text = "ToolStrip1"
    '
    'ToolStripDropDownButton1
    '
    Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddVNCAccountToolStripMenuItem, Me.AddWindowsAccountToolStripMenuItem, Me.ToolStripMenuItem1, Me.mnuDelete, Me.ToolStripMenuItem2, Me.CloseToolStripMenuItem})
    Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
    Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
    Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(38, 22)
    Me.ToolStripDropDownButton1.Text = "&File"
    '
    'AddVNCAccountToolStripMenuItem
    '
    Me.AddVNCAccountToolStripMenuItem.Name = "AddVNCAccountToolStripMenuItem"
    Me.AddVNCAccountToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
    Me.AddVNCAccountToolStripMenuItem.Text = "Add VNC Account"
    '
    'AddWindowsAccountToolStripMenuItem
    '
    Me.AddWindowsAccountToolStripMenuItem.Name = "AddWindowsAccountToolStripMenuItem"
    Me.AddWindowsAccountToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
    Me.AddWindowsAccountToolStripMenuItem.Text = "Add Windows Account"
    '
    'ToolStripMenuItem1
    '
    Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
    Me.ToolStripMenuItem1.Size = New System.Drawing.Size(199, 6)
    '
    'mnuDelete
    '
    Me.mnuDelete.Name = "mnuDelete"
    Me.mnuDelete.Size = New System.Drawing.Size(202, 22)
    Me.mnuDelete.Text = "Delete Selected Account"
    '
    'ToolStripMenuItem2
    '
    Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
    Me.ToolStripMenuItem2.Size = New System.Drawing.Size(199, 6)
    '
    'CloseToolStripMenuItem
    '
    Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
    Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
    Me.CloseToolStripMenuItem.Text = "&Close"
    '
    'frmAuth
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(534, 99)
    Me.Controls.Add(Me.ToolStrip1)
    Me.Controls.Add(Me.GroupBox1)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmAuth"
    Me.Text = "Selrolio VENM - Passbook"
    Me.GroupBox1.ResumeLayout(False)
    Me.ToolStrip1.ResumeLayout(False)
    Me.ToolStrip1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents GroupBox1 As PureComponents.EntrySet.Controls.GroupBox
  Friend WithEvents cmbAccounts As System.Windows.Forms.ComboBox
  Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
  Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
  Friend WithEvents AddVNCAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents AddWindowsAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
