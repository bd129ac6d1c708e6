' Stand-in for RJH.Utils.WebDownload (WebDownload, DownloadProgressHandler), written from
' frmDownloadpsexec, its only caller: downloads a URL over HTTP into a byte array, reporting the
' bytes read so far (and the total, -1 when the server does not say) after each block.
Imports System.IO
Imports System.Net

Namespace RJH.Utils.WebDownload

    Public Delegate Sub DownloadProgressHandler(ByVal bytesRead As Integer, ByVal totalBytes As Integer)

    Public Class WebDownload
        ' Errors (unreachable host, HTTP errors) are thrown to the caller.
        Public Function Download(ByVal url As String, ByVal progress As DownloadProgressHandler) As Byte()
            Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
            Using response As WebResponse = request.GetResponse()
                Dim total As Integer = CInt(Math.Min(response.ContentLength, Integer.MaxValue))
                Using input As Stream = response.GetResponseStream(), buffer As New MemoryStream
                    Dim block(8191) As Byte
                    Dim n As Integer = input.Read(block, 0, block.Length)
                    While n > 0
                        buffer.Write(block, 0, n)
                        If progress IsNot Nothing Then progress(CInt(buffer.Length), total)
                        n = input.Read(block, 0, block.Length)
                    End While
                    Return buffer.ToArray()
                End Using
            End Using
        End Function
    End Class

End Namespace
