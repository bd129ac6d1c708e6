''' <summary>
''' The progress window frmMain declares (WithEvents) while the VNC services are being
''' started on the selected computers: the "please wait" window with its own text.
''' </summary>
Public Class frmServiceStart
    Inherits PleaseWait

    Public Sub New()
        MyBase.New()
        Me.Name = "frmServiceStart"
        Me.Text = "Starting Services"
        Me.TopMost = False
        Me.lblWait.Text = "Starting services, please wait..."
    End Sub
End Class
