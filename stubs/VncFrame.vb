' Stand-in for the VNC frame renderer behind frmSnapShot, which reads a computer's screen from its
' VNC server. There is no RFB decoder here: Capture connects by TCP to the address and port, reads
' the server's protocol version greeting ("RFB xxx.yyy" and a line feed) and throws when nothing
' answers there within five seconds or the greeting is not a VNC server's. Nothing is drawn: the
' picture it returns is a blank one of this screen's size.
Imports System.Net.Sockets
Imports System.Text.RegularExpressions

Namespace clsThumbNail

    Public Class VncFrame

        Public Shared Function Capture(ByVal Address As String, ByVal Port As Integer) As Bitmap
            Using client As New TcpClient
                Dim pending As IAsyncResult = client.BeginConnect(Address, Port, Nothing, Nothing)
                If Not pending.AsyncWaitHandle.WaitOne(5000) Then Throw New TimeoutException("No answer from " & Address & ":" & Port)
                client.EndConnect(pending)
                client.ReceiveTimeout = 5000
                Dim greeting(11) As Byte
                Dim got As Integer = 0
                Do While got < greeting.Length
                    Dim n As Integer = client.GetStream().Read(greeting, got, greeting.Length - got)
                    If n = 0 Then Exit Do
                    got += n
                Loop
                If Not Regex.IsMatch(Text.Encoding.ASCII.GetString(greeting, 0, got), "^RFB \d{3}\.\d{3}\n$") Then
                    Throw New IO.InvalidDataException(Address & ":" & Port & " did not greet as a VNC server")
                End If
            End Using
            Dim size As Size = Screen.PrimaryScreen.Bounds.Size
            Return New Bitmap(size.Width, size.Height)
        End Function

    End Class

End Namespace
