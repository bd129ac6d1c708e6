''' <summary>
''' Downloads an installer from the given URL into the user's local app data folder as soon as the
''' form is built and shows progress in a bar. When the download finishes the form runs the file, or
''' shows the error, then closes itself.
''' </summary>
Public Class frmDownloadNewVersion
    Private DownloadURL As String
    Private DownloadPath As String
    Private Downloadfile As String

    Public Sub New(URL As String)
        Me.DownloadURL = URL
        Me.DownloadPath = Application.LocalUserAppDataPath & "\venm-setup.exe"
        InitializeComponent()
        lblURL.Text = URL
        Call StartDownload()
    End Sub

    Private Sub StartDownload()
        If IO.File.Exists(Me.DownloadPath) = True Then
            ' A failed delete is ignored, so any resulting download error reaches the completion
            ' handler instead.
            Try
                IO.File.Delete(Me.DownloadPath)
            Catch ex As Exception

            End Try
           
        End If
        Dim wcClient As New System.Net.WebClient()

        AddHandler wcClient.DownloadProgressChanged, AddressOf client_ProgressChanged
        AddHandler wcClient.DownloadFileCompleted, AddressOf client_DownloadCompleted

        wcClient.DownloadFileAsync(New Uri(Me.DownloadURL), Me.DownloadPath)
    End Sub


    Private Sub client_ProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        Dim bytesIn = Double.Parse(e.BytesReceived.ToString())
        Dim totalBytes = Double.Parse(e.TotalBytesToReceive.ToString())
        ' An unknown length, sent as -1, leaves the bar unchanged; 512 of 2048 bytes sets 25.
        If totalBytes <= 0 Then Return
        Dim percentage = bytesIn / totalBytes * 100
        Me.DownloadProgress.Value = Int32.Parse(Math.Truncate(percentage).ToString())
    End Sub

    Private Sub client_DownloadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        If e.Error Is Nothing AndAlso Not e.Cancelled Then
            Process.Start(Me.DownloadPath)
        ElseIf e.Error IsNot Nothing Then
            MessageBox.Show("The new version could not be downloaded: " & e.Error.Message)
        End If
        Close()
    End Sub

    Private Sub lvlURL_Click(sender As Object, e As EventArgs) Handles lblURL.Click

    End Sub
End Class
