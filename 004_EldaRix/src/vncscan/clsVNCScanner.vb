Imports System.Net.Sockets

Namespace vncscan
''' <summary>
''' TCP port probes: a host's port counts as responding when a TCP connection to it opens within
''' the timeout.
''' </summary>
Public Class clsVNCScanner

    ''' <summary>
    ''' Opens a TCP connection to Address:Port and closes it again. Any error, and a connection that
    ''' is not open after TimeOut milliseconds, counts as not responding.
    ''' </summary>
    Friend Shared Function PortResponds(ByVal Address As String, ByVal Port As Integer, ByVal TimeOut As Integer) As Boolean
        If Address = "" Or Port < 1 Then Return False
        Try
            Using Client As New TcpClient
                Dim ar As IAsyncResult = Client.BeginConnect(Address, Port, Nothing, Nothing)
                If ar.AsyncWaitHandle.WaitOne(TimeOut) AndAlso Client.Connected Then
                    Client.EndConnect(ar)
                    Return True
                End If
            End Using
        Catch ex As Exception
            DW("Port check " & Address & ":" & Port & " - " & ex.Message)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' The address, port and timeout of one connection attempt.
    ''' </summary>
    Public Class ScanPortNew
        Public cIP As String
        Public cPort As Integer
        Public TimeOut As Integer
    End Class

    Public Class clsScanSinglePort
        Public Function IsResponding(ByVal Address As String, ByVal Port As Integer, ByVal TimeOut As Integer) As Boolean
            Return PortResponds(Address, Port, TimeOut)
        End Function
    End Class

End Class
End Namespace

''' <summary>
''' One port of one host, checked by CheckPort (used by vncscan.clsNoBackgroundScanner and
''' frmScanning).
''' </summary>
Public Class clsScanOnePort
    Private _Address As String
    Private _Port As Integer
    Private _TimeOut As Integer

    Public Sub New(ByVal Address As String, ByVal Port As Integer, ByVal TimeOut As Integer)
        _Address = Address
        _Port = Port
        _TimeOut = TimeOut
    End Sub

    Public Function CheckPort() As Boolean
        Return vncscan.clsVNCScanner.PortResponds(_Address, _Port, _TimeOut)
    End Function
End Class
