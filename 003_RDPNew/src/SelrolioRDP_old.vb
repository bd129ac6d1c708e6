''' <summary>
''' A user control that hosts an ActiveX Remote Desktop client with a close button, a
''' connect/disconnect toggle button and a status label. Events from the client drive the UI:
''' connecting shows a status message, connecting hides it and renames the button, and disconnecting
''' shows the reason code. The close button raises ShouldClose carrying the ID set through MyID, so
''' the owner can tell which instance to close. Entering or focusing the control moves focus onto
''' the remote session.
''' </summary>
Public Class SelrolioRDP_old


    Public Event ShouldClose(ByVal ID As String)

    
    Private Sub SelrolioRDP_Enter(sender As Object, e As System.EventArgs) Handles Me.Enter
        ' Controls(1) depends on the designer's child order; selecting RDP afterwards sends
        ' keystrokes to the remote session.
        Me.Controls(1).Focus()
        Me.RDP.Select()
    End Sub

    Private Sub SelrolioRDP_GotFocus(sender As Object, e As System.EventArgs) Handles Me.GotFocus
        Me.Controls(1).Focus()
        Me.RDP.Select()
    End Sub

    Private RDPVer As Integer

    Sub SelectControl()
        Me.Controls(1).Focus()
        Me.RDP.Select()
    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        RDP.AdvancedSettings2.EnableWindowsKey = 1
        RDP.AdvancedSettings2.SmartSizing = True
    End Sub

    Private MyName As String
    Public Property MyID As String
        Get
            Return MyName
        End Get
        Set(ByVal value As String)
            MyName = value
        End Set
    End Property

    Private Sub cmdClose_Click(sender As Object, e As System.EventArgs) Handles cmdClose.Click
        RaiseEvent ShouldClose(MyName)
    End Sub

    Private Sub cmdReconnect_Click(sender As Object, e As System.EventArgs) Handles cmdReconnect.Click
        Try
            ' A Connected value of 1 means a live session, so the same button either ends it or
            ' starts one. Connect errors appear in the label instead of propagating.
            If RDP.Connected = 1 Then
                RDP.Disconnect()
            Else
                RDP.Connect()
            End If
        Catch ex As Exception
            lblStatus.Text = ex.Message
            lblStatus.Visible = True
        End Try


    End Sub

    Private Sub btnFullScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RDP.FullScreen = True
    End Sub


    Private Sub RDP_OnConnected(sender As Object, e As System.EventArgs) Handles RDP.OnConnected
        cmdReconnect.Text = "Disconnect Session"
        lblStatus.Visible = False
    End Sub


    Private Sub RDP_OnDisconnected(sender As Object, e As AxMSTSCLib.IMsTscAxEvents_OnDisconnectedEvent) Handles RDP.OnDisconnected
        cmdReconnect.Text = "Reconnect Session"
        ' discReason is a numeric code appended to the text as it is.
        lblStatus.Text = "Disconnected From Remote: " & e.discReason
        lblStatus.Visible = True
    End Sub
    

    Private Sub RDP_OnEnterFullScreenMode(ByVal sender As Object, ByVal e As EventArgs) Handles RDP.OnEnterFullScreenMode
    End Sub

    Private Sub RDP_OnRequestLeaveFullScreen(ByVal sender As Object, ByVal e As EventArgs) Handles RDP.OnRequestLeaveFullScreen
    End Sub


    Private Sub RDP_OnConnecting(sender As Object, e As System.EventArgs) Handles RDP.OnConnecting

        lblStatus.Visible = True
        ' This stays visible until OnConnected hides it or OnDisconnected replaces the text.
        lblStatus.Text = "Connecting ..."

    End Sub
End Class
