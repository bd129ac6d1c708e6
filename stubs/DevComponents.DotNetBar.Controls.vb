' Stand-in for the DevComponents DotNetBar control library (namespace DevComponents.DotNetBar.Controls).
' It only holds the types and members the code uses: each control inherits its Windows Forms
' counterpart, which does all the work; the looks are plain properties.
Imports DevComponents.DotNetBar

Namespace DevComponents.DotNetBar.Controls

    Public Class CheckBoxX
        Inherits System.Windows.Forms.CheckBox

        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public Property Style As eDotNetBarStyle
    End Class

    Public Class ComboBoxEx
        Inherits ComboBox

        Public Property Style As eDotNetBarStyle

        ' Owner-drawn, the control draws each item's text itself; a form's DrawItem handler draws over it.
        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 Then TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), e.Font, e.Bounds, e.ForeColor, TextFormatFlags.VerticalCenter)
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub
    End Class

    Public Class GroupPanel
        Inherits Panel

        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color
        Public ReadOnly Property Style As New ElementStyle()
        Public ReadOnly Property StyleMouseDown As New ElementStyle()
        Public ReadOnly Property StyleMouseOver As New ElementStyle()
    End Class

    Public Class ListViewEx
        Inherits ListView

        Public ReadOnly Property Border As New ElementStyle()
        Public Property DisabledBackColor As Color
    End Class

    Public Class ProgressBarX
        Inherits ProgressBar

        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public Shadows Property Style As eDotNetBarStyle
    End Class

    Public Class RichTextBoxEx
        Inherits RichTextBox
    End Class

    Public Class TextBoxX
        Inherits TextBox

        Public ReadOnly Property Border As New ElementStyle()
        Public Property PreventEnterBeep As Boolean
    End Class

End Namespace
