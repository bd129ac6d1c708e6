Namespace vncscan.IPCalculator
''' <summary>
''' Walks the host addresses from tStart to tEnd, both included; addresses whose last octet is 0 or
''' 255 are passed over. Each MoveNext raises FoundHost with the next address; after the last one
''' AtEnd is True. A MoveNext called from a FoundHost handler is run after that handler returns,
''' so a handler that asks for the next address does not nest one call per address.
''' </summary>
Public Class IPRangeCollection
    Public Event FoundHost(ByVal IP As String)

    Private _Start As IPCalc.IPAdd
    Private _End As IPCalc.IPAdd
    Private Current As Long
    Private Last As Long
    Private _AtEnd As Boolean = True
    Private Raising As Boolean = False
    Private Pending As Boolean = False

    ''' <summary>
    ''' Setting the start begins the walk again from that address.
    ''' </summary>
    Public Property tStart() As IPCalc.IPAdd
        Get
            Return _Start
        End Get
        Set(ByVal value As IPCalc.IPAdd)
            _Start = value
            Current = ToNumber(value)
            SkipNonHosts()
        End Set
    End Property

    Public Property tEnd() As IPCalc.IPAdd
        Get
            Return _End
        End Get
        Set(ByVal value As IPCalc.IPAdd)
            _End = value
            Last = ToNumber(value)
            SkipNonHosts()
        End Set
    End Property

    Public ReadOnly Property AtEnd() As Boolean
        Get
            Return _AtEnd
        End Get
    End Property

    Public Sub MoveNext()
        If Raising Then
            Pending = True
            Exit Sub
        End If
        Raising = True
        Try
            Do
                Pending = False
                If _AtEnd Then Exit Do
                Dim IP As String = ToText(Current)
                Current += 1
                ' AtEnd is already True while the last address is being handled.
                SkipNonHosts()
                RaiseEvent FoundHost(IP)
            Loop While Pending And Not _AtEnd
        Finally
            Raising = False
        End Try
    End Sub

    ''' <summary>
    ''' Network and broadcast addresses of each /24 are not hosts.
    ''' </summary>
    Private Sub SkipNonHosts()
        While Current <= Last AndAlso (Current Mod 256 = 0 OrElse Current Mod 256 = 255)
            Current += 1
        End While
        _AtEnd = Current > Last
    End Sub

    Private Shared Function ToNumber(ByVal IP As IPCalc.IPAdd) As Long
        Return ((CLng(IP.IP1) * 256 + IP.IP2) * 256 + IP.IP3) * 256 + IP.IP4
    End Function

    Private Shared Function ToText(ByVal Number As Long) As String
        Return (Number \ 16777216) Mod 256 & "." & (Number \ 65536) Mod 256 & "." & (Number \ 256) Mod 256 & "." & Number Mod 256
    End Function
End Class
End Namespace
