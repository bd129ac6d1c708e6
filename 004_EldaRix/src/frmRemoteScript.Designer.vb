<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRemoteScript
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRemoteScript))
        Me.txtScript = New System.Windows.Forms.RichTextBox()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.mnuLoadScript = New System.Windows.Forms.MenuItem()
        Me.mnuSaveScript = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.mnuCut = New System.Windows.Forms.MenuItem()
        Me.mnuCopy = New System.Windows.Forms.MenuItem()
        Me.mnuPaste = New System.Windows.Forms.MenuItem()
        Me.mnuSelectAll = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuUndo = New System.Windows.Forms.MenuItem()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lstFiles = New System.Windows.Forms.ListBox()
        Me.dlgFindFiles = New System.Windows.Forms.OpenFileDialog()
        Me.cmdAddFile = New System.Windows.Forms.Button()
        Me.cmdRemoveFiles = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkCopyLocal = New System.Windows.Forms.CheckBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ExpandablePanel2 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.lstConditions = New System.Windows.Forms.ListView()
        Me.clmCondition = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmValue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdRemoveCondition = New DevComponents.DotNetBar.ButtonX()
        Me.cmdAddCondition = New DevComponents.DotNetBar.ButtonX()
        Me.ExpandablePanel1 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.chkShowWindow = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cmbScriptType = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.chkInteract = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.chkShowEditor = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.pnlScriptInformation = New DevComponents.DotNetBar.ExpandablePanel()
        Me.txtJobName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtNotes = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GroupPanel5 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdSaveClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.PropertySettings1 = New DevComponents.DotNetBar.PropertySettings()
        Me.chkUseSystemAcct = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Panel1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.ExpandablePanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ExpandablePanel1.SuspendLayout()
        Me.pnlScriptInformation.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.GroupPanel3.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.GroupPanel5.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtScript
        '
        Me.txtScript.AcceptsTab = True
        Me.txtScript.BackColor = System.Drawing.SystemColors.Window
        Me.txtScript.ContextMenu = Me.ContextMenu1
        Me.txtScript.DetectUrls = False
        resources.ApplyResources(Me.txtScript, "txtScript")
        Me.txtScript.ForeColor = System.Drawing.Color.Black
        Me.txtScript.Name = "txtScript"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuLoadScript, Me.mnuSaveScript, Me.MenuItem4, Me.mnuCut, Me.mnuCopy, Me.mnuPaste, Me.mnuSelectAll, Me.MenuItem1, Me.mnuUndo})
        '
        'mnuLoadScript
        '
        Me.mnuLoadScript.Index = 0
        Me.mnuLoadScript.OwnerDraw = True
        resources.ApplyResources(Me.mnuLoadScript, "mnuLoadScript")
        '
        'mnuSaveScript
        '
        Me.mnuSaveScript.Index = 1
        resources.ApplyResources(Me.mnuSaveScript, "mnuSaveScript")
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        resources.ApplyResources(Me.MenuItem4, "MenuItem4")
        '
        'mnuCut
        '
        Me.mnuCut.Index = 3
        resources.ApplyResources(Me.mnuCut, "mnuCut")
        '
        'mnuCopy
        '
        Me.mnuCopy.Index = 4
        resources.ApplyResources(Me.mnuCopy, "mnuCopy")
        '
        'mnuPaste
        '
        Me.mnuPaste.Index = 5
        resources.ApplyResources(Me.mnuPaste, "mnuPaste")
        '
        'mnuSelectAll
        '
        Me.mnuSelectAll.Index = 6
        resources.ApplyResources(Me.mnuSelectAll, "mnuSelectAll")
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 7
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        '
        'mnuUndo
        '
        Me.mnuUndo.Index = 8
        resources.ApplyResources(Me.mnuUndo, "mnuUndo")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        '
        'lstFiles
        '
        Me.lstFiles.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.lstFiles, "lstFiles")
        Me.lstFiles.Name = "lstFiles"
        '
        'cmdAddFile
        '
        resources.ApplyResources(Me.cmdAddFile, "cmdAddFile")
        Me.cmdAddFile.Name = "cmdAddFile"
        Me.cmdAddFile.UseVisualStyleBackColor = True
        '
        'cmdRemoveFiles
        '
        resources.ApplyResources(Me.cmdRemoveFiles, "cmdRemoveFiles")
        Me.cmdRemoveFiles.Name = "cmdRemoveFiles"
        Me.cmdRemoveFiles.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Name = "Panel1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Name = "Label3"
        '
        'chkCopyLocal
        '
        resources.ApplyResources(Me.chkCopyLocal, "chkCopyLocal")
        Me.chkCopyLocal.BackColor = System.Drawing.Color.Transparent
        Me.chkCopyLocal.Checked = True
        Me.chkCopyLocal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCopyLocal.Name = "chkCopyLocal"
        Me.chkCopyLocal.UseVisualStyleBackColor = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ExpandablePanel2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ExpandablePanel1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlScriptInformation)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        '
        'ExpandablePanel2
        '
        Me.ExpandablePanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExpandablePanel2.Controls.Add(Me.lstConditions)
        Me.ExpandablePanel2.Controls.Add(Me.Panel2)
        Me.ExpandablePanel2.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.ExpandablePanel2, "ExpandablePanel2")
        Me.ExpandablePanel2.HideControlsWhenCollapsed = True
        Me.ExpandablePanel2.Name = "ExpandablePanel2"
        Me.ExpandablePanel2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel2.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ExpandablePanel2.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ExpandablePanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ExpandablePanel2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel2.Style.GradientAngle = 90
        Me.ExpandablePanel2.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel2.TitleStyle.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ExpandablePanel2.TitleStyle.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ExpandablePanel2.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel2.TitleStyle.BorderColor.Color = System.Drawing.Color.Gray
        Me.ExpandablePanel2.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel2.TitleStyle.GradientAngle = 90
        '
        'lstConditions
        '
        Me.lstConditions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmCondition, Me.clmValue})
        resources.ApplyResources(Me.lstConditions, "lstConditions")
        Me.lstConditions.Name = "lstConditions"
        Me.lstConditions.UseCompatibleStateImageBehavior = False
        Me.lstConditions.View = System.Windows.Forms.View.Details
        '
        'clmCondition
        '
        resources.ApplyResources(Me.clmCondition, "clmCondition")
        '
        'clmValue
        '
        resources.ApplyResources(Me.clmValue, "clmValue")
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.cmdRemoveCondition)
        Me.Panel2.Controls.Add(Me.cmdAddCondition)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'cmdRemoveCondition
        '
        Me.cmdRemoveCondition.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.cmdRemoveCondition, "cmdRemoveCondition")
        Me.cmdRemoveCondition.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.cmdRemoveCondition.Image = CType(resources.GetObject("cmdRemoveCondition.Image"), System.Drawing.Image)
        Me.cmdRemoveCondition.ImageFixedSize = New System.Drawing.Size(16, 16)
        Me.cmdRemoveCondition.Name = "cmdRemoveCondition"
        Me.cmdRemoveCondition.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'cmdAddCondition
        '
        Me.cmdAddCondition.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.cmdAddCondition, "cmdAddCondition")
        Me.cmdAddCondition.BackColor = System.Drawing.Color.Transparent
        Me.cmdAddCondition.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.cmdAddCondition.Image = CType(resources.GetObject("cmdAddCondition.Image"), System.Drawing.Image)
        Me.cmdAddCondition.ImageFixedSize = New System.Drawing.Size(16, 16)
        Me.cmdAddCondition.Name = "cmdAddCondition"
        Me.cmdAddCondition.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'ExpandablePanel1
        '
        Me.ExpandablePanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExpandablePanel1.Controls.Add(Me.chkUseSystemAcct)
        Me.ExpandablePanel1.Controls.Add(Me.chkShowWindow)
        Me.ExpandablePanel1.Controls.Add(Me.cmbScriptType)
        Me.ExpandablePanel1.Controls.Add(Me.chkInteract)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX2)
        Me.ExpandablePanel1.Controls.Add(Me.chkShowEditor)
        Me.ExpandablePanel1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.ExpandablePanel1, "ExpandablePanel1")
        Me.ExpandablePanel1.HideControlsWhenCollapsed = True
        Me.ExpandablePanel1.Name = "ExpandablePanel1"
        Me.ExpandablePanel1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ExpandablePanel1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ExpandablePanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ExpandablePanel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel1.Style.GradientAngle = 90
        Me.ExpandablePanel1.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.TitleStyle.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ExpandablePanel1.TitleStyle.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ExpandablePanel1.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.DoubleLine
        Me.ExpandablePanel1.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel1.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel1.TitleStyle.GradientAngle = 90
        '
        'chkShowWindow
        '
        Me.chkShowWindow.BackColor = System.Drawing.Color.Transparent
        Me.chkShowWindow.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.chkShowWindow, "chkShowWindow")
        Me.chkShowWindow.Name = "chkShowWindow"
        Me.chkShowWindow.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'cmbScriptType
        '
        resources.ApplyResources(Me.cmbScriptType, "cmbScriptType")
        Me.cmbScriptType.DisplayMember = "Text"
        Me.cmbScriptType.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbScriptType.FormattingEnabled = True
        Me.cmbScriptType.Name = "cmbScriptType"
        Me.cmbScriptType.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'chkInteract
        '
        Me.chkInteract.BackColor = System.Drawing.Color.Transparent
        Me.chkInteract.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.chkInteract, "chkInteract")
        Me.chkInteract.Name = "chkInteract"
        Me.chkInteract.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Name = "LabelX2"
        '
        'chkShowEditor
        '
        Me.chkShowEditor.BackColor = System.Drawing.Color.Transparent
        Me.chkShowEditor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.chkShowEditor, "chkShowEditor")
        Me.chkShowEditor.Name = "chkShowEditor"
        Me.chkShowEditor.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'pnlScriptInformation
        '
        Me.pnlScriptInformation.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlScriptInformation.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlScriptInformation.Controls.Add(Me.txtJobName)
        Me.pnlScriptInformation.Controls.Add(Me.txtNotes)
        Me.pnlScriptInformation.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.pnlScriptInformation, "pnlScriptInformation")
        Me.pnlScriptInformation.HideControlsWhenCollapsed = True
        Me.pnlScriptInformation.Name = "pnlScriptInformation"
        Me.pnlScriptInformation.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlScriptInformation.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlScriptInformation.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlScriptInformation.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlScriptInformation.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.pnlScriptInformation.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pnlScriptInformation.Style.GradientAngle = 90
        Me.pnlScriptInformation.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlScriptInformation.TitleStyle.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.pnlScriptInformation.TitleStyle.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.pnlScriptInformation.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.DoubleLine
        Me.pnlScriptInformation.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlScriptInformation.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlScriptInformation.TitleStyle.GradientAngle = 90
        '
        'txtJobName
        '
        resources.ApplyResources(Me.txtJobName, "txtJobName")
        Me.txtJobName.Border.Class = "TextBoxBorder"
        Me.txtJobName.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtJobName.Name = "txtJobName"
        Me.txtJobName.PreventEnterBeep = True
        '
        'txtNotes
        '
        resources.ApplyResources(Me.txtNotes, "txtNotes")
        Me.txtNotes.Border.Class = "TextBoxBorder"
        Me.txtNotes.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.PreventEnterBeep = True
        '
        'SplitContainer2
        '
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtScript)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.GroupPanel3)
        '
        'GroupPanel3
        '
        Me.GroupPanel3.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.GroupPanel3.Controls.Add(Me.GroupPanel2)
        Me.GroupPanel3.Controls.Add(Me.GroupPanel5)
        Me.GroupPanel3.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel3, "GroupPanel3")
        Me.GroupPanel3.Name = "GroupPanel3"
        Me.GroupPanel3.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupPanel3.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupPanel3.Style.BackColorGradientAngle = 90
        Me.GroupPanel3.Style.BorderBottomWidth = 1
        Me.GroupPanel3.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel3.Style.BorderLeftWidth = 1
        Me.GroupPanel3.Style.BorderRightWidth = 1
        Me.GroupPanel3.Style.BorderTopWidth = 1
        Me.GroupPanel3.Style.CornerDiameter = 4
        Me.GroupPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel3.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel3.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel3.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel2.Controls.Add(Me.lstFiles)
        Me.GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel2, "GroupPanel2")
        Me.GroupPanel2.Name = "GroupPanel2"
        Me.GroupPanel2.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupPanel2.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupPanel2.Style.BackColorGradientAngle = 90
        Me.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderBottomWidth = 1
        Me.GroupPanel2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderLeftWidth = 1
        Me.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderRightWidth = 1
        Me.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderTopWidth = 1
        Me.GroupPanel2.Style.CornerDiameter = 4
        Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'GroupPanel5
        '
        Me.GroupPanel5.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.GroupPanel5.Controls.Add(Me.cmdAddFile)
        Me.GroupPanel5.Controls.Add(Me.cmdRemoveFiles)
        Me.GroupPanel5.Controls.Add(Me.chkCopyLocal)
        Me.GroupPanel5.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel5, "GroupPanel5")
        Me.GroupPanel5.Name = "GroupPanel5"
        Me.GroupPanel5.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupPanel5.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupPanel5.Style.BackColorGradientAngle = 90
        Me.GroupPanel5.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderBottomColor = System.Drawing.SystemColors.ButtonShadow
        Me.GroupPanel5.Style.BorderBottomWidth = 1
        Me.GroupPanel5.Style.BorderColor = System.Drawing.SystemColors.GrayText
        Me.GroupPanel5.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderLeftWidth = 1
        Me.GroupPanel5.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderRightWidth = 1
        Me.GroupPanel5.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderTopWidth = 1
        Me.GroupPanel5.Style.CornerDiameter = 4
        Me.GroupPanel5.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel5.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel5.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel5.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel5.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel5.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSaveClose, Me.ToolStripSeparator1, Me.cmdSave})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'cmdSaveClose
        '
        resources.ApplyResources(Me.cmdSaveClose, "cmdSaveClose")
        Me.cmdSaveClose.Name = "cmdSaveClose"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'cmdSave
        '
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'PropertySettings1
        '
        resources.ApplyResources(Me.PropertySettings1, "PropertySettings1")
        Me.PropertySettings1.PropertyName = ""
        Me.PropertySettings1.PropertyNodeType = DevComponents.DotNetBar.ePropertyNodeType.Category
        '
        'chkUseSystemAcct
        '
        Me.chkUseSystemAcct.BackColor = System.Drawing.Color.Transparent
        Me.chkUseSystemAcct.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.chkUseSystemAcct, "chkUseSystemAcct")
        Me.chkUseSystemAcct.Name = "chkUseSystemAcct"
        Me.chkUseSystemAcct.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'frmRemoteScript
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmRemoteScript"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ExpandablePanel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ExpandablePanel1.ResumeLayout(False)
        Me.ExpandablePanel1.PerformLayout()
        Me.pnlScriptInformation.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.GroupPanel3.ResumeLayout(False)
        Me.GroupPanel2.ResumeLayout(False)
        Me.GroupPanel5.ResumeLayout(False)
        Me.GroupPanel5.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdAddFile As System.Windows.Forms.Button
    Friend WithEvents cmdRemoveFiles As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkCopyLocal As System.Windows.Forms.CheckBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlScriptInformation As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents chkShowEditor As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents cmbScriptType As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents chkShowWindow As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkInteract As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ExpandablePanel2 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSaveClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents PropertySettings1 As DevComponents.DotNetBar.PropertySettings
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmdRemoveCondition As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdAddCondition As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel5 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents txtJobName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtNotes As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lstConditions As System.Windows.Forms.ListView
    Friend WithEvents clmCondition As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkUseSystemAcct As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents txtScript As System.Windows.Forms.RichTextBox
    Friend WithEvents dlgOpen As OpenFileDialog
    Friend WithEvents dlgSave As SaveFileDialog
    Friend WithEvents ContextMenu1 As ContextMenu
    Friend WithEvents mnuCopy As MenuItem
    Friend WithEvents mnuPaste As MenuItem
    Friend WithEvents mnuSelectAll As MenuItem
    Friend WithEvents mnuCut As MenuItem
    Friend WithEvents MenuItem1 As MenuItem
    Friend WithEvents mnuUndo As MenuItem
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents lstFiles As ListBox
    Friend WithEvents dlgFindFiles As OpenFileDialog
    Friend WithEvents mnuLoadScript As MenuItem
    Friend WithEvents mnuSaveScript As MenuItem
    Friend WithEvents MenuItem4 As MenuItem
End Class
