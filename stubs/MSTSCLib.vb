' Stand-in for the Remote Desktop ActiveX client library (MSTSCLib): MsRdpClient7 and the settings
' object behind its AdvancedSettings* and SecuredSettings* properties. The AxMSTSCLib wrappers
' (AxMSTSCLib.vb) inherit MsRdpClient7, so the client types share one implementation of the
' connection.
' There is no RDP engine here. Connect opens a TCP connection to Server on
' AdvancedSettings2.RDPPort (3389 when unset) and raises OnConnecting, then OnConnected, or
' OnDisconnected when it can't connect (discReason 260 name not found, 264 timed out,
' 516 connect failed) or when the peer closes the connection (discReason 2, remote end).
' Disconnect closes it, sets Connected to 0 at once and raises OnDisconnected (discReason 1).
' Events are raised on the control's thread. Nothing is drawn.
Imports System.Net.Sockets
Imports System.Threading

Namespace MSTSCLib

    ''' <summary>Plain settings: one object serves every AdvancedSettings*/SecuredSettings* view.</summary>
    Public Class RdpSettings
        Public Property allowBackgroundInput As Integer
        Public Property AuthenticationLevel As UInteger
        Public Property ClearTextPassword As String
        Public Property ConnectToAdministerServer As Boolean
        Public Property ConnectToServerConsole As Boolean
        Public Property DisplayConnectionBar As Boolean
        Public Property EnableAutoReconnect As Boolean
        Public Property EnableCredSspSupport As Boolean
        Public Property EnableWindowsKey As Integer
        Public Property GrabFocusOnConnect As Boolean
        Public Property KeyboardHookMode As Integer
        Public Property MaxReconnectAttempts As Integer
        Public Property RDPPort As Integer
        Public Property RedirectDrives As Boolean
        Public Property RedirectPorts As Boolean
        Public Property RedirectPrinters As Boolean
        Public Property SmartSizing As Boolean
        Public Property StartProgram As String
    End Class

    Public Class MsRdpClient7
        Inherits Control

        Private ReadOnly _settings As New RdpSettings
        Private _session As TcpClient
        Private _context As SynchronizationContext
        Private _connected As Short

        Public Event OnConnecting As EventHandler
        Public Event OnConnected As EventHandler
        Public Event OnDisconnected As AxMSTSCLib.IMsTscAxEvents_OnDisconnectedEventHandler

        Public Property Server As String
        Public Property UserName As String
        Public Property DesktopWidth As Integer
        Public Property DesktopHeight As Integer
        Public Property FullScreen As Boolean
        Public Property FullScreenTitle As String
        Public Property SecuredSettingsEnabled As Boolean = True
        ''' <summary>0 not connected, 1 connected, 2 connecting.</summary>
        Public ReadOnly Property Connected As Short
            Get
                Return _connected
            End Get
        End Property

        Public ReadOnly Property AdvancedSettings As RdpSettings
            Get
                Return _settings
            End Get
        End Property
        Public ReadOnly Property AdvancedSettings2 As RdpSettings
            Get
                Return _settings
            End Get
        End Property
        Public ReadOnly Property AdvancedSettings3 As RdpSettings
            Get
                Return _settings
            End Get
        End Property
        Public ReadOnly Property AdvancedSettings4 As RdpSettings
            Get
                Return _settings
            End Get
        End Property
        Public ReadOnly Property AdvancedSettings5 As RdpSettings
            Get
                Return _settings
            End Get
        End Property
        Public ReadOnly Property AdvancedSettings6 As RdpSettings
            Get
                Return _settings
            End Get
        End Property
        Public ReadOnly Property AdvancedSettings7 As RdpSettings
            Get
                Return _settings
            End Get
        End Property
        Public ReadOnly Property SecuredSettings As RdpSettings
            Get
                Return _settings
            End Get
        End Property
        Public ReadOnly Property SecuredSettings2 As RdpSettings
            Get
                Return _settings
            End Get
        End Property

        ''' <summary>
        ''' Selecting the control while it is already being selected does nothing more, as with
        ''' the real control, which takes the focus into its own window once. Mono raises the
        ''' container's Enter inside Select, before the container records its active control, and
        ''' SelrolioRDP's Enter handler selects this control again.
        ''' </summary>
        Protected Overrides Sub [Select](ByVal directed As Boolean, ByVal forward As Boolean)
            If _selecting Then Exit Sub
            _selecting = True
            Try
                MyBase.Select(directed, forward)
            Finally
                _selecting = False
            End Try
        End Sub
        Private _selecting As Boolean

        Public Sub Connect()
            If _session IsNot Nothing Then Exit Sub
            Dim client As New TcpClient
            _session = client
            _context = SynchronizationContext.Current
            _connected = 2
            Dim host As String = Server
            Dim port As Integer = If(_settings.RDPPort > 0, _settings.RDPPort, 3389)
            RaiseEvent OnConnecting(Me, EventArgs.Empty)
            Dim worker As New Thread(Sub() Watch(client, host, port))
            worker.IsBackground = True
            worker.Start()
        End Sub

        Public Sub Disconnect()
            Dim client As TcpClient = _session
            If client Is Nothing Then Exit Sub
            _session = Nothing
            _connected = 0
            client.Close()
            RaiseEvent OnDisconnected(Me, New AxMSTSCLib.IMsTscAxEvents_OnDisconnectedEvent(1))
        End Sub

        ''' <summary>Connects, then reads until the peer closes; runs on a background thread.</summary>
        Private Sub Watch(ByVal client As TcpClient, ByVal host As String, ByVal port As Integer)
            Dim reason As Integer = 0
            Try
                If String.IsNullOrEmpty(host) Then
                    reason = 260
                ElseIf Not client.ConnectAsync(host, port).Wait(10000) Then
                    reason = 264
                End If
            Catch ex As Exception
                Dim se As SocketException = TryCast(ex.GetBaseException, SocketException)
                reason = If(se IsNot Nothing AndAlso (se.SocketErrorCode = SocketError.HostNotFound OrElse se.SocketErrorCode = SocketError.NoData), 260, 516)
            End Try
            If reason <> 0 Then
                Post(Sub() Ended(client, reason))
                Exit Sub
            End If
            Post(Sub() Opened(client))
            Try
                Dim buffer(4095) As Byte
                Dim stream As NetworkStream = client.GetStream()
                Do While stream.Read(buffer, 0, buffer.Length) > 0
                Loop
            Catch ex As Exception
            End Try
            Post(Sub() Ended(client, 2))
        End Sub

        Private Sub Opened(ByVal client As TcpClient)
            If client IsNot _session Then Exit Sub
            _connected = 1
            RaiseEvent OnConnected(Me, EventArgs.Empty)
        End Sub

        Private Sub Ended(ByVal client As TcpClient, ByVal reason As Integer)
            If client IsNot _session Then Exit Sub
            _session = Nothing
            _connected = 0
            client.Close()
            RaiseEvent OnDisconnected(Me, New AxMSTSCLib.IMsTscAxEvents_OnDisconnectedEvent(reason))
        End Sub

        ''' <summary>Runs the action on the control's thread (or the thread that called Connect).</summary>
        Private Sub Post(ByVal action As Action)
            Try
                If IsHandleCreated AndAlso Not IsDisposed Then
                    BeginInvoke(action)
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
            If _context IsNot Nothing Then
                _context.Post(Sub(state) action(), Nothing)
            Else
                action()
            End If
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Dim client As TcpClient = _session
            _session = Nothing
            _connected = 0
            If client IsNot Nothing Then client.Close()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
