' Stand-in for the Windows Forms wrappers of the Remote Desktop ActiveX client (AxMSTSCLib), used by
' SelrolioRDP, SelrolioRDP_old and frmMain. They are plain controls (not AxHost, which needs the
' registered COM class) built on MSTSCLib.MsRdpClient7, which holds the connection (see
' MSTSCLib.vb). OcxState is kept but not used; it may be Nothing.
Imports System.ComponentModel

Namespace AxMSTSCLib

    Public Class IMsTscAxEvents_OnDisconnectedEvent
        Public discReason As Integer
        Public Sub New(ByVal discReason As Integer)
            Me.discReason = discReason
        End Sub
    End Class

    Public Delegate Sub IMsTscAxEvents_OnDisconnectedEventHandler(ByVal sender As Object, ByVal e As IMsTscAxEvents_OnDisconnectedEvent)

    Public Class AxMsRdpClient6NotSafeForScripting
        Inherits MSTSCLib.MsRdpClient7
        Implements ISupportInitialize

        Public Event OnLeaveFullScreenMode As EventHandler
        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class AxMsRdpClient7
        Inherits MSTSCLib.MsRdpClient7
    End Class

    Public Class AxMsRdpClient3
        Inherits MSTSCLib.MsRdpClient7
        Implements ISupportInitialize

        Public Event OnEnterFullScreenMode As EventHandler
        Public Event OnRequestLeaveFullScreen As EventHandler
        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
