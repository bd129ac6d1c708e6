' Stand-in for the PureComponents EntrySet control library (PureComponents.EntrySet and
' PureComponents.EntrySet.Controls), used by SelrolioRDP (lblstatus) and by frmSpeedTest2,
' frmSpeedTest, frmAuth, frmNewComputer and frmMain. Each control inherits the nearest WinForms
' control; the style objects are plain properties and change nothing on screen.
Imports System.ComponentModel

Namespace PureComponents.EntrySet

    Public Enum FillStyle
        Solid
        Gradient
        WindowsXP
    End Enum

    Public Enum BorderStyle
        Solid
        Tinted
    End Enum

    Public Enum Shape
        Rectangle
        Ellipse
    End Enum

    Public Class MarkStyle
    End Class

    Public Class Licensing
        Public Shared Property RunTimeLicenseKey As String
    End Class

End Namespace

Namespace PureComponents.EntrySet.Controls

    Public Enum ButtonTheme
        [Default]
    End Enum

    Public Enum ContainerPanelBorder
        None
        LeftTopRight
    End Enum

    Public Enum DividerFading
        None
        SoftFading
    End Enum

    Public Class LabelStyle
        Public Property BackColor As Color
        Public Property BorderColor As Color
        Public Property BorderStyle As PureComponents.EntrySet.BorderStyle
        Public Property FadeColor As Color
        Public Property FillStyle As PureComponents.EntrySet.FillStyle
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property Shape As PureComponents.EntrySet.Shape
    End Class

    Public Class ButtonStyle
        Public Property BackColor As Color
        Public Property BorderColor As Color
        Public Property FadeColor As Color
        Public Property Font As Font
        Public Property Theme As ButtonTheme
    End Class

    Public Class CheckSignStyle
        Public Property BorderColor As Color
    End Class

    Public Class CheckBoxLabelStyle
        Public Property ForeColor As Color
    End Class

    Public Class CheckBoxStyle
        Public Property CheckStyle As CheckSignStyle
        Public Property LabelStyle As CheckBoxLabelStyle
    End Class

    Public Class GroupBoxHeaderStyle
        Public Property BackColor As Color
        Public Property BorderColor As Color
    End Class

    Public Class GroupBoxStyle
        Public Property BorderColor As Color
        Public Property Font As Font
        Public Property HeaderStyle As GroupBoxHeaderStyle
    End Class

    Public Class ContainerPanelStyle
        Public Property BackColor As Color
        Public Property FadeColor As Color
        Public Property FillStyle As PureComponents.EntrySet.FillStyle
    End Class

    Public Class DividerStyle
        Public Property FadeColor As Color
        Public Property Fading As DividerFading
        Public Property LineColor As Color
    End Class

    Public Class HeaderBorderStyle
        Public Property FadeColor As Color
        Public Property LineColor As Color
        Public Property Width As Integer
    End Class

    Public Class HeaderStyle
        Public Property BackColor As Color
        Public Property BorderBottom As HeaderBorderStyle
        Public Property BorderLeft As HeaderBorderStyle
        Public Property BorderRight As HeaderBorderStyle
        Public Property BorderTop As HeaderBorderStyle
        Public Property FillStyle As PureComponents.EntrySet.FillStyle
        Public Property Font As Font
        Public Property FontSubstring As Font
        Public Property ForeColor As Color
    End Class

    Public Class ControlProgressStyle
        Public Property BackColor As Color
        Public Property FadeColor As Color
    End Class

    Public Class EditBoxStyle
        Public Property BackColor As Color
        Public Property BorderColor As Color
        Public Property Font As Font
        Public Property ProgressStyle As ControlProgressStyle
    End Class

    Public Class ScreenTip
        Public Property BackColor As Color
        Public Property BorderColor As Color
        Public Property FadeColor As Color
        Public Property Font As Font
        Public Property ForeColor As Color
    End Class

    Public Class StickyLabel
        Public Property Alignment As ContentAlignment
        Public Property LabelControl As Control
    End Class

    Public Class Mark
        Public Property Style As PureComponents.EntrySet.MarkStyle
    End Class

    Public Class FormManagerStyle
        Public Property BackColor As Color
        Public Property BorderColor As Color
        Public Property FadeColor As Color
        Public Property FillStyle As PureComponents.EntrySet.FillStyle
        Public Property ForeColor As Color
        Public Property Name As String
    End Class

    Public Class FormManager
        Inherits Component
        Public Property HostingForm As Form
        Public ReadOnly Property Styles As New List(Of FormManagerStyle)
    End Class

    Public Class Label
        Inherits System.Windows.Forms.Label
        Implements ISupportInitialize
        Public Property Style As LabelStyle
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class Button
        Inherits System.Windows.Forms.Button
        Implements ISupportInitialize
        Public Property Description As String
        Public Property Style As ButtonStyle
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class CheckBox
        Inherits System.Windows.Forms.CheckBox
        Public Property Description As String
        Public Property Style As CheckBoxStyle
    End Class

    Public Class RadioButton
        Inherits System.Windows.Forms.RadioButton
        Implements ISupportInitialize
        Public Property Description As String
        Public Property Style As CheckBoxStyle
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GroupBox
        Inherits System.Windows.Forms.GroupBox
        Public Property Style As GroupBoxStyle
    End Class

    Public Class ContainerPanel
        Inherits Panel
        Public Property Border As ContainerPanelBorder
        Public Property Style As ContainerPanelStyle
    End Class

    Public Class Header
        Inherits System.Windows.Forms.Label
        Public Property Style As HeaderStyle
    End Class

    Public Class Divider
        Inherits Control
        Public Property Style As DividerStyle
    End Class

    Public Class EditBox
        Inherits TextBox
        Implements ISupportInitialize
        Public Property Description As String
        Public Property HintText As String
        Public ReadOnly Property LeftMark As New Mark
        Public ReadOnly Property RightMark As New Mark
        Public Property ScreenTip As ScreenTip
        Public Property StickyLabel As StickyLabel
        Public Property Style As EditBoxStyle
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
