' Stand-in for NCI.Windows.Controls.PromptedTextBox, written from its callers (frmImportAD,
' frmComputerProperties, frmDeployVNC, frmOptions, frmMain, frmNewRunAs): a TextBox that shows a
' prompt while it is empty and unfocused. The prompt is drawn by an overlay label and never
' enters Text, so Text is "" while the prompt shows.

Namespace NCI.Windows.Controls

    Public Class PromptedTextBox
        Inherits Global.System.Windows.Forms.TextBox

        Private ReadOnly lblPrompt As New Global.System.Windows.Forms.Label

        Public Sub New()
            lblPrompt.AutoSize = False
            lblPrompt.Dock = Global.System.Windows.Forms.DockStyle.Fill
            lblPrompt.ForeColor = SystemColors.GrayText
            lblPrompt.Cursor = Global.System.Windows.Forms.Cursors.IBeam
            lblPrompt.Visible = False
            AddHandler lblPrompt.Click, Sub() Focus()
            Controls.Add(lblPrompt)
        End Sub

        ' Select the whole text when the box gets the focus.
        Public Property FocusSelect As Boolean

        Public Property PromptText() As String
            Get
                Return lblPrompt.Text
            End Get
            Set(ByVal value As String)
                lblPrompt.Text = value
                UpdatePrompt()
            End Set
        End Property

        Public Property PromptForeColor() As Color
            Get
                Return lblPrompt.ForeColor
            End Get
            Set(ByVal value As Color)
                lblPrompt.ForeColor = value
            End Set
        End Property

        Public Property PromptFont() As Font
            Get
                Return lblPrompt.Font
            End Get
            Set(ByVal value As Font)
                If value IsNot Nothing Then lblPrompt.Font = value
            End Set
        End Property

        Private Sub UpdatePrompt()
            UpdatePrompt(Focused)
        End Sub

        Private Sub UpdatePrompt(ByVal hasFocus As Boolean)
            If lblPrompt Is Nothing Then Exit Sub ' called by the TextBox constructor
            lblPrompt.BackColor = BackColor
            lblPrompt.Visible = (TextLength = 0) AndAlso Not hasFocus AndAlso lblPrompt.Text <> ""
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            UpdatePrompt()
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            If FocusSelect Then SelectAll()
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            UpdatePrompt(True)
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            MyBase.OnLostFocus(e)
            UpdatePrompt(False)
        End Sub

        Protected Overrides Sub OnBackColorChanged(ByVal e As EventArgs)
            MyBase.OnBackColorChanged(e)
            UpdatePrompt()
        End Sub
    End Class

End Namespace
