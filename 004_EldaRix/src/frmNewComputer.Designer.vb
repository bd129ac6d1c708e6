<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewComputer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewComputer))
        Dim LabelStyle1 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim DividerStyle2 As PureComponents.EntrySet.Controls.DividerStyle = New PureComponents.EntrySet.Controls.DividerStyle()
        Dim DividerStyle3 As PureComponents.EntrySet.Controls.DividerStyle = New PureComponents.EntrySet.Controls.DividerStyle()
        Dim LabelStyle4 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim HeaderStyle1 As PureComponents.EntrySet.Controls.HeaderStyle = New PureComponents.EntrySet.Controls.HeaderStyle()
        Dim HeaderBorderStyle1 As PureComponents.EntrySet.Controls.HeaderBorderStyle = New PureComponents.EntrySet.Controls.HeaderBorderStyle()
        Dim HeaderBorderStyle2 As PureComponents.EntrySet.Controls.HeaderBorderStyle = New PureComponents.EntrySet.Controls.HeaderBorderStyle()
        Dim HeaderBorderStyle3 As PureComponents.EntrySet.Controls.HeaderBorderStyle = New PureComponents.EntrySet.Controls.HeaderBorderStyle()
        Dim HeaderBorderStyle4 As PureComponents.EntrySet.Controls.HeaderBorderStyle = New PureComponents.EntrySet.Controls.HeaderBorderStyle()
        Dim ButtonStyle1 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle2 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim HeaderStyle2 As PureComponents.EntrySet.Controls.HeaderStyle = New PureComponents.EntrySet.Controls.HeaderStyle()
        Dim HeaderBorderStyle5 As PureComponents.EntrySet.Controls.HeaderBorderStyle = New PureComponents.EntrySet.Controls.HeaderBorderStyle()
        Dim HeaderBorderStyle6 As PureComponents.EntrySet.Controls.HeaderBorderStyle = New PureComponents.EntrySet.Controls.HeaderBorderStyle()
        Dim HeaderBorderStyle7 As PureComponents.EntrySet.Controls.HeaderBorderStyle = New PureComponents.EntrySet.Controls.HeaderBorderStyle()
        Dim HeaderBorderStyle8 As PureComponents.EntrySet.Controls.HeaderBorderStyle = New PureComponents.EntrySet.Controls.HeaderBorderStyle()
        Dim ButtonStyle3 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle4 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim HeaderStyle3 As PureComponents.EntrySet.Controls.HeaderStyle = New PureComponents.EntrySet.Controls.HeaderStyle()
        Dim HeaderBorderStyle9 As PureComponents.EntrySet.Controls.HeaderBorderStyle = New PureComponents.EntrySet.Controls.HeaderBorderStyle()
        Dim HeaderBorderStyle10 As PureComponents.EntrySet.Controls.HeaderBorderStyle = New PureComponents.EntrySet.Controls.HeaderBorderStyle()
        Dim HeaderBorderStyle11 As PureComponents.EntrySet.Controls.HeaderBorderStyle = New PureComponents.EntrySet.Controls.HeaderBorderStyle()
        Dim HeaderBorderStyle12 As PureComponents.EntrySet.Controls.HeaderBorderStyle = New PureComponents.EntrySet.Controls.HeaderBorderStyle()
        Dim LabelStyle5 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle6 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim MarkStyle1 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle2 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip1 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel1 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle1 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle1 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim CheckBoxStyle1 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle1 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle1 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle2 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle2 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle2 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle3 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle3 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle3 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle4 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle4 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle4 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle5 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle5 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle5 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle6 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle6 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle6 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim GroupBoxStyle1 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle1 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim ContainerPanelStyle1 As PureComponents.EntrySet.Controls.ContainerPanelStyle = New PureComponents.EntrySet.Controls.ContainerPanelStyle()
        Me.FormManager1 = New PureComponents.EntrySet.Controls.FormManager()
        Me.Forest_Container = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Forest_EditBox = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Forest_Label = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Gold_Container = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Gold_EditBox = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Gold_Label = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Ocean_Container = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Ocean_EditBox = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Ocean_Label = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Rose_Container = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Rose_EditBox = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Rose_Label = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Silver_Container = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Silver_EditBox = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Silver_Label = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Sky_Container = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Sky_EditBox = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Sky_Label = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Sunset_Container = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Sunset_EditBox = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Sunset_Label = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Wood_Container = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Wood_EditBox = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.Wood_Label = New PureComponents.EntrySet.Controls.FormManagerStyle()
        Me.lblDescription = New PureComponents.EntrySet.Controls.Label()
        Me.divider2 = New PureComponents.EntrySet.Controls.Divider()
        Me.divider1 = New PureComponents.EntrySet.Controls.Divider()
        Me.lblPicture = New PureComponents.EntrySet.Controls.Label()
        Me.headerTop1 = New PureComponents.EntrySet.Controls.Header()
        Me.btnNext = New PureComponents.EntrySet.Controls.Button()
        Me.btnCancel = New PureComponents.EntrySet.Controls.Button()
        Me.headerBottom = New PureComponents.EntrySet.Controls.Header()
        Me.btnBack = New PureComponents.EntrySet.Controls.Button()
        Me.btnHelp = New PureComponents.EntrySet.Controls.Button()
        Me.headerTop2 = New PureComponents.EntrySet.Controls.Header()
        Me.lblInstruction = New PureComponents.EntrySet.Controls.Label()
        Me.label1 = New PureComponents.EntrySet.Controls.Label()
        Me.editBox1 = New PureComponents.EntrySet.Controls.EditBox()
        Me.checkBox1 = New PureComponents.EntrySet.Controls.CheckBox()
        Me.radioButton1 = New PureComponents.EntrySet.Controls.RadioButton()
        Me.radioButton2 = New PureComponents.EntrySet.Controls.RadioButton()
        Me.radioButton3 = New PureComponents.EntrySet.Controls.RadioButton()
        Me.checkBox2 = New PureComponents.EntrySet.Controls.CheckBox()
        Me.checkBox21 = New PureComponents.EntrySet.Controls.CheckBox()
        Me.groupBox1 = New PureComponents.EntrySet.Controls.GroupBox()
        Me.containerPanel1 = New PureComponents.EntrySet.Controls.ContainerPanel()
        Me.mainWizardPanel = New System.Windows.Forms.Panel()
        CType(Me.lblDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnNext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnBack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblInstruction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.editBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.radioButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.radioButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.radioButton3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBox1.SuspendLayout()
        Me.containerPanel1.SuspendLayout()
        Me.mainWizardPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'FormManager1
        '
        Me.FormManager1.HostingForm = Me
        Me.FormManager1.Styles.AddRange(New PureComponents.EntrySet.Controls.FormManagerStyle() {Me.Forest_Container, Me.Forest_EditBox, Me.Forest_Label, Me.Gold_Container, Me.Gold_EditBox, Me.Gold_Label, Me.Ocean_Container, Me.Ocean_EditBox, Me.Ocean_Label, Me.Rose_Container, Me.Rose_EditBox, Me.Rose_Label, Me.Silver_Container, Me.Silver_EditBox, Me.Silver_Label, Me.Sky_Container, Me.Sky_EditBox, Me.Sky_Label, Me.Sunset_Container, Me.Sunset_EditBox, Me.Sunset_Label, Me.Wood_Container, Me.Wood_EditBox, Me.Wood_Label})
        '
        'Forest_Container
        '
        Me.Forest_Container.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.Forest_Container.BorderColor = System.Drawing.Color.DarkGreen
        Me.Forest_Container.FadeColor = System.Drawing.Color.FromArgb(CType(CType(125, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(126, Byte), Integer))
        Me.Forest_Container.FillStyle = PureComponents.EntrySet.FillStyle.Gradient
        Me.Forest_Container.ForeColor = System.Drawing.Color.Black
        Me.Forest_Container.Name = "Forest_Container"
        '
        'Forest_EditBox
        '
        Me.Forest_EditBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(187, Byte), Integer))
        Me.Forest_EditBox.BorderColor = System.Drawing.Color.ForestGreen
        Me.Forest_EditBox.FadeColor = System.Drawing.Color.White
        Me.Forest_EditBox.ForeColor = System.Drawing.Color.Black
        Me.Forest_EditBox.Name = "Forest_EditBox"
        '
        'Forest_Label
        '
        Me.Forest_Label.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Forest_Label.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Forest_Label.FadeColor = System.Drawing.Color.DarkGreen
        Me.Forest_Label.ForeColor = System.Drawing.Color.White
        Me.Forest_Label.Name = "Forest_Label"
        '
        'Gold_Container
        '
        Me.Gold_Container.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Gold_Container.BorderColor = System.Drawing.Color.DarkGoldenrod
        Me.Gold_Container.FadeColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Gold_Container.FillStyle = PureComponents.EntrySet.FillStyle.Gradient
        Me.Gold_Container.ForeColor = System.Drawing.Color.Black
        Me.Gold_Container.Name = "Gold_Container"
        '
        'Gold_EditBox
        '
        Me.Gold_EditBox.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Gold_EditBox.BorderColor = System.Drawing.Color.Goldenrod
        Me.Gold_EditBox.FadeColor = System.Drawing.Color.White
        Me.Gold_EditBox.ForeColor = System.Drawing.Color.Black
        Me.Gold_EditBox.Name = "Gold_EditBox"
        '
        'Gold_Label
        '
        Me.Gold_Label.BackColor = System.Drawing.Color.Goldenrod
        Me.Gold_Label.BorderColor = System.Drawing.Color.DarkGoldenrod
        Me.Gold_Label.FadeColor = System.Drawing.Color.SaddleBrown
        Me.Gold_Label.ForeColor = System.Drawing.Color.White
        Me.Gold_Label.Name = "Gold_Label"
        '
        'Ocean_Container
        '
        Me.Ocean_Container.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Ocean_Container.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.Ocean_Container.FadeColor = System.Drawing.Color.FromArgb(CType(CType(137, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.Ocean_Container.FillStyle = PureComponents.EntrySet.FillStyle.Gradient
        Me.Ocean_Container.ForeColor = System.Drawing.Color.Black
        Me.Ocean_Container.Name = "Ocean_Container"
        '
        'Ocean_EditBox
        '
        Me.Ocean_EditBox.BackColor = System.Drawing.Color.LightCyan
        Me.Ocean_EditBox.BorderColor = System.Drawing.Color.CadetBlue
        Me.Ocean_EditBox.FadeColor = System.Drawing.Color.White
        Me.Ocean_EditBox.ForeColor = System.Drawing.Color.Black
        Me.Ocean_EditBox.Name = "Ocean_EditBox"
        '
        'Ocean_Label
        '
        Me.Ocean_Label.BackColor = System.Drawing.Color.MediumTurquoise
        Me.Ocean_Label.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.Ocean_Label.FadeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.Ocean_Label.ForeColor = System.Drawing.Color.White
        Me.Ocean_Label.Name = "Ocean_Label"
        '
        'Rose_Container
        '
        Me.Rose_Container.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Rose_Container.BorderColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Rose_Container.FadeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(137, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.Rose_Container.FillStyle = PureComponents.EntrySet.FillStyle.Gradient
        Me.Rose_Container.ForeColor = System.Drawing.Color.Black
        Me.Rose_Container.Name = "Rose_Container"
        '
        'Rose_EditBox
        '
        Me.Rose_EditBox.BackColor = System.Drawing.Color.MistyRose
        Me.Rose_EditBox.BorderColor = System.Drawing.Color.Red
        Me.Rose_EditBox.FadeColor = System.Drawing.Color.White
        Me.Rose_EditBox.ForeColor = System.Drawing.Color.Black
        Me.Rose_EditBox.Name = "Rose_EditBox"
        '
        'Rose_Label
        '
        Me.Rose_Label.BackColor = System.Drawing.Color.Red
        Me.Rose_Label.BorderColor = System.Drawing.Color.Maroon
        Me.Rose_Label.FadeColor = System.Drawing.Color.DarkRed
        Me.Rose_Label.ForeColor = System.Drawing.Color.White
        Me.Rose_Label.Name = "Rose_Label"
        '
        'Silver_Container
        '
        Me.Silver_Container.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Silver_Container.BorderColor = System.Drawing.Color.Gray
        Me.Silver_Container.FadeColor = System.Drawing.Color.LightGray
        Me.Silver_Container.FillStyle = PureComponents.EntrySet.FillStyle.Gradient
        Me.Silver_Container.ForeColor = System.Drawing.Color.Black
        Me.Silver_Container.Name = "Silver_Container"
        '
        'Silver_EditBox
        '
        Me.Silver_EditBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Silver_EditBox.BorderColor = System.Drawing.Color.DarkGray
        Me.Silver_EditBox.FadeColor = System.Drawing.Color.White
        Me.Silver_EditBox.ForeColor = System.Drawing.Color.Black
        Me.Silver_EditBox.Name = "Silver_EditBox"
        '
        'Silver_Label
        '
        Me.Silver_Label.BackColor = System.Drawing.Color.Gainsboro
        Me.Silver_Label.BorderColor = System.Drawing.Color.DarkGray
        Me.Silver_Label.FadeColor = System.Drawing.Color.DimGray
        Me.Silver_Label.ForeColor = System.Drawing.Color.White
        Me.Silver_Label.Name = "Silver_Label"
        '
        'Sky_Container
        '
        Me.Sky_Container.BackColor = System.Drawing.Color.LightBlue
        Me.Sky_Container.BorderColor = System.Drawing.Color.Blue
        Me.Sky_Container.FadeColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Sky_Container.FillStyle = PureComponents.EntrySet.FillStyle.Gradient
        Me.Sky_Container.ForeColor = System.Drawing.Color.Black
        Me.Sky_Container.Name = "Sky_Container"
        '
        'Sky_EditBox
        '
        Me.Sky_EditBox.BackColor = System.Drawing.Color.LightBlue
        Me.Sky_EditBox.BorderColor = System.Drawing.Color.Blue
        Me.Sky_EditBox.FadeColor = System.Drawing.Color.White
        Me.Sky_EditBox.ForeColor = System.Drawing.Color.Black
        Me.Sky_EditBox.Name = "Sky_EditBox"
        '
        'Sky_Label
        '
        Me.Sky_Label.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Sky_Label.BorderColor = System.Drawing.Color.RoyalBlue
        Me.Sky_Label.FadeColor = System.Drawing.Color.MediumBlue
        Me.Sky_Label.ForeColor = System.Drawing.Color.White
        Me.Sky_Label.Name = "Sky_Label"
        '
        'Sunset_Container
        '
        Me.Sunset_Container.BackColor = System.Drawing.Color.NavajoWhite
        Me.Sunset_Container.BorderColor = System.Drawing.Color.Firebrick
        Me.Sunset_Container.FadeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(97, Byte), Integer))
        Me.Sunset_Container.FillStyle = PureComponents.EntrySet.FillStyle.Gradient
        Me.Sunset_Container.ForeColor = System.Drawing.Color.Black
        Me.Sunset_Container.Name = "Sunset_Container"
        '
        'Sunset_EditBox
        '
        Me.Sunset_EditBox.BackColor = System.Drawing.Color.NavajoWhite
        Me.Sunset_EditBox.BorderColor = System.Drawing.Color.Chocolate
        Me.Sunset_EditBox.FadeColor = System.Drawing.Color.White
        Me.Sunset_EditBox.ForeColor = System.Drawing.Color.Black
        Me.Sunset_EditBox.Name = "Sunset_EditBox"
        '
        'Sunset_Label
        '
        Me.Sunset_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Sunset_Label.BorderColor = System.Drawing.Color.DarkRed
        Me.Sunset_Label.FadeColor = System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Sunset_Label.ForeColor = System.Drawing.Color.White
        Me.Sunset_Label.Name = "Sunset_Label"
        '
        'Wood_Container
        '
        Me.Wood_Container.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Wood_Container.BorderColor = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Wood_Container.FadeColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(163, Byte), Integer))
        Me.Wood_Container.FillStyle = PureComponents.EntrySet.FillStyle.Gradient
        Me.Wood_Container.ForeColor = System.Drawing.Color.Black
        Me.Wood_Container.Name = "Wood_Container"
        '
        'Wood_EditBox
        '
        Me.Wood_EditBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.Wood_EditBox.BorderColor = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Wood_EditBox.FadeColor = System.Drawing.Color.White
        Me.Wood_EditBox.ForeColor = System.Drawing.Color.Black
        Me.Wood_EditBox.Name = "Wood_EditBox"
        '
        'Wood_Label
        '
        Me.Wood_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(185, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Wood_Label.BorderColor = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Wood_Label.FadeColor = System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(79, Byte), Integer))
        Me.Wood_Label.ForeColor = System.Drawing.Color.White
        Me.Wood_Label.Name = "Wood_Label"
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.ForeColor = System.Drawing.Color.White
        Me.lblDescription.Location = New System.Drawing.Point(184, 12)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(346, 32)
        LabelStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        LabelStyle1.ForeColor = System.Drawing.Color.White
        Me.lblDescription.Style = LabelStyle1
        Me.lblDescription.TabIndex = 8
        Me.lblDescription.TabStop = False
        Me.lblDescription.Text = "Please enter the following:"
        '
        'divider2
        '
        Me.divider2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.divider2.Location = New System.Drawing.Point(0, 301)
        Me.divider2.Name = "divider2"
        Me.divider2.Size = New System.Drawing.Size(542, 2)
        DividerStyle2.FadeColor = System.Drawing.Color.Transparent
        DividerStyle2.Fading = PureComponents.EntrySet.Controls.DividerFading.SoftFading
        DividerStyle2.LineColor = System.Drawing.Color.LightCyan
        Me.divider2.Style = DividerStyle2
        Me.divider2.TabIndex = 1
        Me.divider2.TabStop = False
        '
        'divider1
        '
        Me.divider1.Dock = System.Windows.Forms.DockStyle.Top
        Me.divider1.Location = New System.Drawing.Point(0, 0)
        Me.divider1.Name = "divider1"
        Me.divider1.Size = New System.Drawing.Size(542, 2)
        DividerStyle3.FadeColor = System.Drawing.Color.Transparent
        DividerStyle3.Fading = PureComponents.EntrySet.Controls.DividerFading.SoftFading
        DividerStyle3.LineColor = System.Drawing.Color.LightCyan
        Me.divider1.Style = DividerStyle3
        Me.divider1.TabIndex = 0
        Me.divider1.TabStop = False
        '
        'lblPicture
        '
        Me.lblPicture.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPicture.BackColor = System.Drawing.Color.Transparent
        Me.lblPicture.BackgroundImage = CType(resources.GetObject("lblPicture.BackgroundImage"), System.Drawing.Image)
        Me.lblPicture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.lblPicture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.lblPicture.Location = New System.Drawing.Point(8, 12)
        Me.lblPicture.Name = "lblPicture"
        Me.lblPicture.Size = New System.Drawing.Size(164, 152)
        LabelStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(73, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(255, Byte), Integer))
        LabelStyle4.BorderColor = System.Drawing.Color.LightCyan
        LabelStyle4.BorderStyle = PureComponents.EntrySet.BorderStyle.Tinted
        LabelStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        LabelStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(161, Byte), Integer))
        LabelStyle4.Shape = PureComponents.EntrySet.Shape.Ellipse
        Me.lblPicture.Style = LabelStyle4
        Me.lblPicture.TabIndex = 6
        Me.lblPicture.TabStop = False
        Me.lblPicture.Text = "Place your image here"
        Me.lblPicture.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'headerTop1
        '
        Me.headerTop1.BackColor = System.Drawing.Color.Transparent
        Me.headerTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.headerTop1.Image = Nothing
        Me.headerTop1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.headerTop1.Location = New System.Drawing.Point(0, 0)
        Me.headerTop1.Name = "headerTop1"
        Me.headerTop1.Size = New System.Drawing.Size(542, 20)
        HeaderBorderStyle1.Width = 0
        HeaderStyle1.BorderBottom = HeaderBorderStyle1
        HeaderBorderStyle2.FadeColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(245, Byte), Integer))
        HeaderBorderStyle2.LineColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(245, Byte), Integer))
        HeaderBorderStyle2.Width = 0
        HeaderStyle1.BorderLeft = HeaderBorderStyle2
        HeaderBorderStyle3.FadeColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(245, Byte), Integer))
        HeaderBorderStyle3.LineColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(245, Byte), Integer))
        HeaderBorderStyle3.Width = 0
        HeaderStyle1.BorderRight = HeaderBorderStyle3
        HeaderBorderStyle4.FadeColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(245, Byte), Integer))
        HeaderBorderStyle4.LineColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(245, Byte), Integer))
        HeaderBorderStyle4.Width = 0
        HeaderStyle1.BorderTop = HeaderBorderStyle4
        HeaderStyle1.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        HeaderStyle1.FontSubstring = New System.Drawing.Font("Verdana", 8.25!)
        Me.headerTop1.Style = HeaderStyle1
        Me.headerTop1.TabIndex = 10
        Me.headerTop1.Text = "Step 1: Enter Basic Information"
        Me.headerTop1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Description = Nothing
        Me.btnNext.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnNext.Location = New System.Drawing.Point(374, 345)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(76, 24)
        ButtonStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnNext.Style = ButtonStyle1
        Me.btnNext.TabIndex = 0
        Me.btnNext.Text = "Next >"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Description = Nothing
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(458, 345)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(76, 24)
        ButtonStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnCancel.Style = ButtonStyle2
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        '
        'headerBottom
        '
        Me.headerBottom.BackColor = System.Drawing.Color.Transparent
        Me.headerBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.headerBottom.Image = Nothing
        Me.headerBottom.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.headerBottom.Location = New System.Drawing.Point(0, 339)
        Me.headerBottom.Name = "headerBottom"
        Me.headerBottom.Size = New System.Drawing.Size(542, 36)
        HeaderStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        HeaderBorderStyle5.Width = 0
        HeaderStyle2.BorderBottom = HeaderBorderStyle5
        HeaderBorderStyle6.FadeColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(245, Byte), Integer))
        HeaderBorderStyle6.LineColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(245, Byte), Integer))
        HeaderBorderStyle6.Width = 0
        HeaderStyle2.BorderLeft = HeaderBorderStyle6
        HeaderBorderStyle7.FadeColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(245, Byte), Integer))
        HeaderBorderStyle7.LineColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(245, Byte), Integer))
        HeaderBorderStyle7.Width = 0
        HeaderStyle2.BorderRight = HeaderBorderStyle7
        HeaderBorderStyle8.FadeColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(245, Byte), Integer))
        HeaderBorderStyle8.LineColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(245, Byte), Integer))
        HeaderBorderStyle8.Width = 0
        HeaderStyle2.BorderTop = HeaderBorderStyle8
        HeaderStyle2.FillStyle = PureComponents.EntrySet.FillStyle.Solid
        HeaderStyle2.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        HeaderStyle2.FontSubstring = New System.Drawing.Font("Verdana", 8.25!)
        Me.headerBottom.Style = HeaderStyle2
        Me.headerBottom.TabIndex = 11
        Me.headerBottom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBack.Description = Nothing
        Me.btnBack.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnBack.Location = New System.Drawing.Point(290, 345)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(76, 24)
        ButtonStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnBack.Style = ButtonStyle3
        Me.btnBack.TabIndex = 1
        Me.btnBack.Text = "< Back"
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.Description = Nothing
        Me.btnHelp.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnHelp.Location = New System.Drawing.Point(8, 345)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(76, 24)
        ButtonStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnHelp.Style = ButtonStyle4
        Me.btnHelp.TabIndex = 3
        Me.btnHelp.Text = "Help"
        '
        'headerTop2
        '
        Me.headerTop2.BackColor = System.Drawing.Color.Transparent
        Me.headerTop2.Dock = System.Windows.Forms.DockStyle.Top
        Me.headerTop2.Image = Nothing
        Me.headerTop2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.headerTop2.Location = New System.Drawing.Point(0, 20)
        Me.headerTop2.Name = "headerTop2"
        Me.headerTop2.Size = New System.Drawing.Size(542, 16)
        HeaderStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        HeaderBorderStyle9.Width = 0
        HeaderStyle3.BorderBottom = HeaderBorderStyle9
        HeaderBorderStyle10.FadeColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(245, Byte), Integer))
        HeaderBorderStyle10.LineColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(245, Byte), Integer))
        HeaderBorderStyle10.Width = 0
        HeaderStyle3.BorderLeft = HeaderBorderStyle10
        HeaderBorderStyle11.FadeColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(245, Byte), Integer))
        HeaderBorderStyle11.LineColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(245, Byte), Integer))
        HeaderBorderStyle11.Width = 0
        HeaderStyle3.BorderRight = HeaderBorderStyle11
        HeaderBorderStyle12.FadeColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(245, Byte), Integer))
        HeaderBorderStyle12.LineColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(245, Byte), Integer))
        HeaderBorderStyle12.Width = 0
        HeaderStyle3.BorderTop = HeaderBorderStyle12
        HeaderStyle3.FillStyle = PureComponents.EntrySet.FillStyle.Solid
        HeaderStyle3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        HeaderStyle3.FontSubstring = New System.Drawing.Font("Verdana", 8.25!)
        HeaderStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.headerTop2.Style = HeaderStyle3
        Me.headerTop2.TabIndex = 14
        Me.headerTop2.Text = "This is used to help identify the computer"
        Me.headerTop2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInstruction
        '
        Me.lblInstruction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInstruction.BackColor = System.Drawing.Color.Transparent
        Me.lblInstruction.ForeColor = System.Drawing.Color.White
        Me.lblInstruction.Location = New System.Drawing.Point(184, 275)
        Me.lblInstruction.Name = "lblInstruction"
        Me.lblInstruction.Size = New System.Drawing.Size(346, 16)
        LabelStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        LabelStyle5.ForeColor = System.Drawing.Color.White
        Me.lblInstruction.Style = LabelStyle5
        Me.lblInstruction.TabIndex = 9
        Me.lblInstruction.TabStop = False
        Me.lblInstruction.Text = "Click Next to continue."
        '
        'label1
        '
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.ForeColor = System.Drawing.Color.White
        Me.label1.Location = New System.Drawing.Point(204, 50)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(264, 37)
        LabelStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        LabelStyle6.ForeColor = System.Drawing.Color.White
        Me.label1.Style = LabelStyle6
        Me.label1.TabIndex = 11
        Me.label1.TabStop = False
        Me.label1.Text = "label1"
        '
        'editBox1
        '
        Me.editBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.editBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.editBox1.Description = Nothing
        Me.editBox1.HintText = ""
        Me.editBox1.LeftMark.Style = MarkStyle1
        Me.editBox1.Location = New System.Drawing.Point(204, 68)
        Me.editBox1.Name = "editBox1"
        Me.editBox1.RightMark.Style = MarkStyle2
        ScreenTip1.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip1.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip1.FadeColor = System.Drawing.Color.White
        ScreenTip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip1.ForeColor = System.Drawing.Color.Black
        Me.editBox1.ScreenTip = ScreenTip1
        Me.editBox1.Size = New System.Drawing.Size(264, 20)
        StickyLabel1.Alignment = System.Drawing.ContentAlignment.TopLeft
        StickyLabel1.LabelControl = Me.label1
        Me.editBox1.StickyLabel = StickyLabel1
        EditBoxStyle1.BackColor = System.Drawing.Color.LightCyan
        EditBoxStyle1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(180, Byte), Integer))
        EditBoxStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ControlProgressStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle1.FadeColor = System.Drawing.Color.White
        EditBoxStyle1.ProgressStyle = ControlProgressStyle1
        Me.editBox1.Style = EditBoxStyle1
        Me.editBox1.TabIndex = 0
        '
        'checkBox1
        '
        Me.checkBox1.Description = Nothing
        Me.checkBox1.Location = New System.Drawing.Point(140, 28)
        Me.checkBox1.Name = "checkBox1"
        Me.checkBox1.Size = New System.Drawing.Size(104, 16)
        CheckSignStyle1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(180, Byte), Integer))
        CheckBoxStyle1.CheckStyle = CheckSignStyle1
        CheckBoxLabelStyle1.ForeColor = System.Drawing.Color.White
        CheckBoxStyle1.LabelStyle = CheckBoxLabelStyle1
        Me.checkBox1.Style = CheckBoxStyle1
        Me.checkBox1.TabIndex = 3
        Me.checkBox1.Text = "checkBox1"
        '
        'radioButton1
        '
        Me.radioButton1.Description = Nothing
        Me.radioButton1.Location = New System.Drawing.Point(12, 28)
        Me.radioButton1.Name = "radioButton1"
        Me.radioButton1.Size = New System.Drawing.Size(104, 16)
        CheckSignStyle2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(180, Byte), Integer))
        CheckBoxStyle2.CheckStyle = CheckSignStyle2
        CheckBoxLabelStyle2.ForeColor = System.Drawing.Color.White
        CheckBoxStyle2.LabelStyle = CheckBoxLabelStyle2
        Me.radioButton1.Style = CheckBoxStyle2
        Me.radioButton1.TabIndex = 0
        Me.radioButton1.Text = "radioButton1"
        '
        'radioButton2
        '
        Me.radioButton2.Description = Nothing
        Me.radioButton2.Location = New System.Drawing.Point(12, 48)
        Me.radioButton2.Name = "radioButton2"
        Me.radioButton2.Size = New System.Drawing.Size(104, 16)
        CheckSignStyle3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(180, Byte), Integer))
        CheckBoxStyle3.CheckStyle = CheckSignStyle3
        CheckBoxLabelStyle3.ForeColor = System.Drawing.Color.White
        CheckBoxStyle3.LabelStyle = CheckBoxLabelStyle3
        Me.radioButton2.Style = CheckBoxStyle3
        Me.radioButton2.TabIndex = 1
        Me.radioButton2.Text = "radioButton2"
        '
        'radioButton3
        '
        Me.radioButton3.Description = Nothing
        Me.radioButton3.Location = New System.Drawing.Point(12, 68)
        Me.radioButton3.Name = "radioButton3"
        Me.radioButton3.Size = New System.Drawing.Size(104, 16)
        CheckSignStyle4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(180, Byte), Integer))
        CheckBoxStyle4.CheckStyle = CheckSignStyle4
        CheckBoxLabelStyle4.ForeColor = System.Drawing.Color.White
        CheckBoxStyle4.LabelStyle = CheckBoxLabelStyle4
        Me.radioButton3.Style = CheckBoxStyle4
        Me.radioButton3.TabIndex = 2
        Me.radioButton3.Text = "radioButton3"
        '
        'checkBox2
        '
        Me.checkBox2.Description = Nothing
        Me.checkBox2.Location = New System.Drawing.Point(140, 48)
        Me.checkBox2.Name = "checkBox2"
        Me.checkBox2.Size = New System.Drawing.Size(104, 16)
        CheckSignStyle5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(180, Byte), Integer))
        CheckBoxStyle5.CheckStyle = CheckSignStyle5
        CheckBoxLabelStyle5.ForeColor = System.Drawing.Color.White
        CheckBoxStyle5.LabelStyle = CheckBoxLabelStyle5
        Me.checkBox2.Style = CheckBoxStyle5
        Me.checkBox2.TabIndex = 4
        Me.checkBox2.Text = "checkBox2"
        '
        'checkBox21
        '
        Me.checkBox21.Description = Nothing
        Me.checkBox21.Location = New System.Drawing.Point(140, 68)
        Me.checkBox21.Name = "checkBox21"
        Me.checkBox21.Size = New System.Drawing.Size(104, 16)
        CheckSignStyle6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(180, Byte), Integer))
        CheckBoxStyle6.CheckStyle = CheckSignStyle6
        CheckBoxLabelStyle6.ForeColor = System.Drawing.Color.White
        CheckBoxStyle6.LabelStyle = CheckBoxLabelStyle6
        Me.checkBox21.Style = CheckBoxStyle6
        Me.checkBox21.TabIndex = 5
        Me.checkBox21.Text = "checkBox3"
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.checkBox21)
        Me.groupBox1.Controls.Add(Me.checkBox2)
        Me.groupBox1.Controls.Add(Me.radioButton3)
        Me.groupBox1.Controls.Add(Me.radioButton2)
        Me.groupBox1.Controls.Add(Me.radioButton1)
        Me.groupBox1.Controls.Add(Me.checkBox1)
        Me.groupBox1.Location = New System.Drawing.Point(204, 100)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(260, 96)
        GroupBoxStyle1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(192, Byte), Integer))
        GroupBoxStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        GroupBoxHeaderStyle1.BackColor = System.Drawing.Color.RoyalBlue
        GroupBoxHeaderStyle1.BorderColor = System.Drawing.Color.Empty
        GroupBoxStyle1.HeaderStyle = GroupBoxHeaderStyle1
        Me.groupBox1.Style = GroupBoxStyle1
        Me.groupBox1.TabIndex = 14
        Me.groupBox1.Text = "groupBox1"
        '
        'containerPanel1
        '
        Me.containerPanel1.Border = PureComponents.EntrySet.Controls.ContainerPanelBorder.LeftTopRight
        Me.containerPanel1.Controls.Add(Me.editBox1)
        Me.containerPanel1.Controls.Add(Me.label1)
        Me.containerPanel1.Controls.Add(Me.groupBox1)
        Me.containerPanel1.Controls.Add(Me.lblInstruction)
        Me.containerPanel1.Controls.Add(Me.lblDescription)
        Me.containerPanel1.Controls.Add(Me.divider2)
        Me.containerPanel1.Controls.Add(Me.divider1)
        Me.containerPanel1.Controls.Add(Me.lblPicture)
        Me.containerPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.containerPanel1.Location = New System.Drawing.Point(0, 36)
        Me.containerPanel1.Name = "containerPanel1"
        Me.containerPanel1.Size = New System.Drawing.Size(542, 303)
        ContainerPanelStyle1.BackColor = System.Drawing.Color.CornflowerBlue
        ContainerPanelStyle1.FadeColor = System.Drawing.Color.RoyalBlue
        ContainerPanelStyle1.FillStyle = PureComponents.EntrySet.FillStyle.Gradient
        Me.containerPanel1.Style = ContainerPanelStyle1
        Me.containerPanel1.TabIndex = 12
        '
        'mainWizardPanel
        '
        Me.mainWizardPanel.Controls.Add(Me.containerPanel1)
        Me.mainWizardPanel.Controls.Add(Me.headerTop2)
        Me.mainWizardPanel.Controls.Add(Me.btnHelp)
        Me.mainWizardPanel.Controls.Add(Me.btnBack)
        Me.mainWizardPanel.Controls.Add(Me.btnNext)
        Me.mainWizardPanel.Controls.Add(Me.btnCancel)
        Me.mainWizardPanel.Controls.Add(Me.headerTop1)
        Me.mainWizardPanel.Controls.Add(Me.headerBottom)
        Me.mainWizardPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mainWizardPanel.Location = New System.Drawing.Point(0, 0)
        Me.mainWizardPanel.Name = "mainWizardPanel"
        Me.mainWizardPanel.Size = New System.Drawing.Size(542, 375)
        Me.mainWizardPanel.TabIndex = 0
        '
        'frmNewComputer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(542, 375)
        Me.Controls.Add(Me.mainWizardPanel)
        Me.Name = "frmNewComputer"
        Me.Text = "frmNewComputer"
        CType(Me.lblDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnNext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnBack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblInstruction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.editBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radioButton1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radioButton2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radioButton3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBox1.ResumeLayout(False)
        Me.containerPanel1.ResumeLayout(False)
        Me.mainWizardPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FormManager1 As PureComponents.EntrySet.Controls.FormManager
    Friend WithEvents mainWizardPanel As System.Windows.Forms.Panel
    Friend WithEvents containerPanel1 As PureComponents.EntrySet.Controls.ContainerPanel
    Friend WithEvents editBox1 As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents label1 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents groupBox1 As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents checkBox21 As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents checkBox2 As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents radioButton3 As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents radioButton2 As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents radioButton1 As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents checkBox1 As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents lblInstruction As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblDescription As PureComponents.EntrySet.Controls.Label
    Friend WithEvents divider2 As PureComponents.EntrySet.Controls.Divider
    Friend WithEvents divider1 As PureComponents.EntrySet.Controls.Divider
    Friend WithEvents lblPicture As PureComponents.EntrySet.Controls.Label
    Friend WithEvents headerTop2 As PureComponents.EntrySet.Controls.Header
    Friend WithEvents btnHelp As PureComponents.EntrySet.Controls.Button
    Friend WithEvents btnBack As PureComponents.EntrySet.Controls.Button
    Friend WithEvents btnNext As PureComponents.EntrySet.Controls.Button
    Friend WithEvents btnCancel As PureComponents.EntrySet.Controls.Button
    Friend WithEvents headerTop1 As PureComponents.EntrySet.Controls.Header
    Friend WithEvents headerBottom As PureComponents.EntrySet.Controls.Header
    Friend WithEvents Forest_Container As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Forest_EditBox As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Forest_Label As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Gold_Container As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Gold_EditBox As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Gold_Label As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Ocean_Container As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Ocean_EditBox As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Ocean_Label As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Rose_Container As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Rose_EditBox As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Rose_Label As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Silver_Container As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Silver_EditBox As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Silver_Label As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Sky_Container As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Sky_EditBox As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Sky_Label As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Sunset_Container As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Sunset_EditBox As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Sunset_Label As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Wood_Container As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Wood_EditBox As PureComponents.EntrySet.Controls.FormManagerStyle
    Friend WithEvents Wood_Label As PureComponents.EntrySet.Controls.FormManagerStyle
End Class
