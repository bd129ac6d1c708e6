<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditScripts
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditScripts))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditScriptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportScriptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteScriptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.lstScripts = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ScriptName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Type = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lLastSaved = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Notes = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmdAdd = New DevComponents.DotNetBar.ButtonX()
        Me.ImportScriptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditScriptToolStripMenuItem, Me.ExportScriptToolStripMenuItem, Me.ImportScriptToolStripMenuItem, Me.DeleteScriptToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(153, 114)
        '
        'EditScriptToolStripMenuItem
        '
        Me.EditScriptToolStripMenuItem.Name = "EditScriptToolStripMenuItem"
        Me.EditScriptToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.EditScriptToolStripMenuItem.Text = "&Edit Script"
        '
        'ExportScriptToolStripMenuItem
        '
        Me.ExportScriptToolStripMenuItem.Name = "ExportScriptToolStripMenuItem"
        Me.ExportScriptToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExportScriptToolStripMenuItem.Text = "E&xport Script"
        '
        'DeleteScriptToolStripMenuItem
        '
        Me.DeleteScriptToolStripMenuItem.Name = "DeleteScriptToolStripMenuItem"
        Me.DeleteScriptToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.DeleteScriptToolStripMenuItem.Text = "&Delete Script"
        '
        'LabelX1
        '
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX1.Location = New System.Drawing.Point(0, 0)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(604, 23)
        Me.LabelX1.TabIndex = 9
        Me.LabelX1.Text = "Available Remote Scripts"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'lstScripts
        '
        '
        '
        '
        Me.lstScripts.Border.Class = "ListViewBorder"
        Me.lstScripts.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lstScripts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ScriptName, Me.Type, Me.lLastSaved, Me.Notes})
        Me.lstScripts.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lstScripts.DisabledBackColor = System.Drawing.Color.Empty
        Me.lstScripts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstScripts.Location = New System.Drawing.Point(0, 23)
        Me.lstScripts.Name = "lstScripts"
        Me.lstScripts.Size = New System.Drawing.Size(604, 286)
        Me.lstScripts.TabIndex = 10
        Me.lstScripts.UseCompatibleStateImageBehavior = False
        Me.lstScripts.View = System.Windows.Forms.View.Details
        '
        'ScriptName
        '
        Me.ScriptName.Text = "Script Name"
        Me.ScriptName.Width = 200
        '
        'Type
        '
        Me.Type.Text = "Type"
        Me.Type.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Type.Width = 50
        '
        'lLastSaved
        '
        Me.lLastSaved.Text = "Last Saved"
        Me.lLastSaved.Width = 150
        '
        'Notes
        '
        Me.Notes.Text = "Notes"
        Me.Notes.Width = 200
        '
        'cmdAdd
        '
        Me.cmdAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.BackColor = System.Drawing.Color.Transparent
        Me.cmdAdd.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.Location = New System.Drawing.Point(539, 0)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(2, 2, 2, 4)
        Me.cmdAdd.ShowSubItems = False
        Me.cmdAdd.Size = New System.Drawing.Size(58, 23)
        Me.cmdAdd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdAdd.Symbol = ChrW(&HF067)
        Me.cmdAdd.SymbolColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.SymbolSize = 15.0!
        Me.cmdAdd.TabIndex = 11
        Me.cmdAdd.TextColor = System.Drawing.SystemColors.ControlText
        '
        'ImportScriptToolStripMenuItem
        '
        Me.ImportScriptToolStripMenuItem.Name = "ImportScriptToolStripMenuItem"
        Me.ImportScriptToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ImportScriptToolStripMenuItem.Text = "&Import Script"
        '
        'frmEditScripts
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(604, 309)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.lstScripts)
        Me.Controls.Add(Me.LabelX1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmEditScripts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VENM Script Manager"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditScriptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportScriptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lstScripts As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents ScriptName As System.Windows.Forms.ColumnHeader
    Friend WithEvents Type As System.Windows.Forms.ColumnHeader
    Friend WithEvents lLastSaved As System.Windows.Forms.ColumnHeader
    Friend WithEvents Notes As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdAdd As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ImportScriptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteScriptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
