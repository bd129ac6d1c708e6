''' <summary>
''' The progress window frmMain declares (WithEvents) while the VNC services are being
''' started on the selected computers: a message and
''' a running bar, nothing to answer.
''' </summary>
Public Class frmServiceStart

    Private Sub frmServiceStart_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Shown while work runs on the calling thread, so it is painted at once.
        If Me.Visible Then Me.Refresh()
    End Sub
End Class
