''' <summary>
''' Sends a message by launching the net send command through Shell, joining the recipient and the
''' text with spaces.
''' </summary>
Public Class NetSend
    Public Sub Message(ByVal _to As String, ByVal _message As String)
        Shell("Net send " & _to & " " & _message, AppWinStyle.MinimizedFocus, , -1)
    End Sub
End Class
