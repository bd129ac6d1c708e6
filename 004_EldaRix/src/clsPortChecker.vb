''' <summary>
''' Holds address, port and timeout fields for a port check; IsResponding returns False.
''' </summary>
Public Class clsPortChecker

    Private _address As String = ""
    Private _portnum As String = ""
    Private TimeOut As Integer = 8000

    Sub New(ComputerAddress As String, PortNumber As String)

    End Sub

    Function IsResponding() As Boolean

        Return False

    End Function

End Class
