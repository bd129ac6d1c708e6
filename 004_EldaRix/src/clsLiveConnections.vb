''' <summary>
''' Holds a private linked list of LiveConnectionType entries, created empty with each instance.
''' </summary>
Public Class clsLiveConnections

    Private LiveConnections As LinkedList(Of LiveConnectionType) = New LinkedList(Of LiveConnectionType)
    Public Sub New()

    End Sub
    Public Sub AddConnection()

    End Sub
    Public Sub ConnectionExists()

    End Sub
    Public Sub RemoveConnection()

    End Sub
End Class
