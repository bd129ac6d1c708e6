''' <summary>
''' Asks for the comment to set on the selected computers (a list of lComputer). The caller reads
''' Comment after OK and stores it for each computer.
''' </summary>
Public Class frmComment

    ''' <summary>
    ''' The text entered; set when OK is clicked.
    ''' </summary>
    Public Comment As String = ""

    Public Sub New(ByVal Computers As ArrayList)
        InitializeComponent()
        Try
            If Computers.Count = 1 Then
                Dim c As Object = Computers(0)
                lblComputers.Text = "Comment for " & c.HostName & ":"
                txtComment.Text = c.Comment
            Else
                lblComputers.Text = "Comment for the " & Computers.Count & " selected computers:"
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Comment = txtComment.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
