''' <summary>
''' The "please wait" window of the start. frmMain's New shows it; the start hides it around
''' dialogs and closes it through Application.OpenForms("PleaseWait"), so the form's Name must
''' stay "PleaseWait".
''' </summary>
Public Class PleaseWait

    Private Sub PleaseWait_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The start runs before the message loop, so the window is painted here.
        If Me.Visible Then Me.Refresh()
    End Sub
End Class
