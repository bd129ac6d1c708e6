''' <summary>
''' The progress window frmMain declares (WithEvents) while a VNC deployment runs: a message and
''' a running bar, nothing to answer.
''' </summary>
Public Class frmPleaseWait_Deploy

    Private Sub frmPleaseWait_Deploy_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Shown while work runs on the calling thread, so it is painted at once.
        If Me.Visible Then Me.Refresh()
    End Sub
End Class
