''' <summary>
''' The progress window frmMain declares (WithEvents) while a VNC deployment runs: the
''' "please wait" window with its own text.
''' </summary>
Public Class frmPleaseWait_Deploy
    Inherits PleaseWait

    Public Sub New()
        MyBase.New()
        Me.Name = "frmPleaseWait_Deploy"
        Me.Text = "Deployment"
        Me.TopMost = False
        Me.lblWait.Text = "Deploying VNC, please wait..."
    End Sub
End Class
