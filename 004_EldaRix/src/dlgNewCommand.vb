''' <summary>
''' Edits one custom command: its name, command line, menu subfolder and whether the command
''' window stays open. The caller stores the values it reads back after OK (commands.xml keys
''' Name, Command, Folder, commandwindowopen).
''' The arguments come in the order frmAddCommand's Edit passes them: the name (the list's first
''' column), then the command line (its second column).
''' </summary>
Public Class dlgNewCommand

    Public Sub New(ByVal Name As String, ByVal Command As String, ByVal KeepWindowOpen As Boolean, ByVal Folder As String)
        InitializeComponent()
        txtName.Text = Name
        txtCommand.Text = Command
        chkKeepOpen.Checked = KeepWindowOpen
        txtSubfolder.Text = Folder
        If Name <> "" Then Me.Text = "Edit Command"
    End Sub

    Public ReadOnly Property CommandName() As String
        Get
            Return MakeNice(txtName.Text)
        End Get
    End Property

    Public ReadOnly Property CommandLine() As String
        Get
            Return txtCommand.Text
        End Get
    End Property

    Public ReadOnly Property KeepOpen() As Boolean
        Get
            Return chkKeepOpen.Checked
        End Get
    End Property

    Public ReadOnly Property Subfolder() As String
        Get
            Return MakeNice(txtSubfolder.Text)
        End Get
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If CommandName = "" Or Trim(CommandLine) = "" Then
            MsgBox("Please enter a name and a command line.")
            Exit Sub
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
