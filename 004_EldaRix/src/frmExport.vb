''' <summary>
''' Exports the computers of one saved scan to an HTML page the user chooses, then opens that page.
''' Start records the scan name and calls SelectFile, which stores the chosen path in Dest or leaves
''' it empty on cancel, in which case the form just closes. ToHTML gets the scan's computer names
''' from GroupSettings and writes one table row per computer. Each row shows host name, address and
''' comment, and the name and address link over http to the computer's port.
''' </summary>
Public Class frmExport
    Dim Dest As String
    Dim MyScanName As String
    Private Sub ToHTML(ByVal ScanName As String)
        Dim Group1 As New System.Collections.ArrayList
        Group1 = GroupSettings.GetComputerNames(ScanName)
        Try
            Dim HTMLFIle = dest
            ' FileMode.Create overwrites an existing file of the same name.
            Dim fs As New IO.FileStream(HTMLFIle, IO.FileMode.Create)
            Dim w As New IO.StreamWriter(fs)
            w.WriteLine("<html>")
            w.WriteLine("<head>")
            w.WriteLine("<title>VNCScan export of " & System.Net.WebUtility.HtmlEncode(ScanName) & "</title>")
            ' Now() stamps the heading with the time of export.
            w.WriteLine("<h2>VNCScan export of " & System.Net.WebUtility.HtmlEncode(ScanName) & " - " & Now() & "</h2>")
            w.WriteLine("<table border=0 width=100%>")
            w.WriteLine("<tr>")
            w.WriteLine("<td width=33%><b>HostName</b></td>")
            w.WriteLine("<td width=33%><b>IPAddress</b></td>")
            w.WriteLine("<td width=34%><b>Comment</b></td>")
            w.WriteLine("</tr>")

            ' An empty group still produces the page with only the header row.
            For i As Integer = 0 To Group1.Count - 1
                ' Every setting is looked up by computer name together with scan name.
                Dim cSet As New EldaRix.VNCScanSettings.ClientSettings
                ' Val reads the leading number of the stored text, so "5900" gives 5900 and text
                ' with no leading digits gives 0.
                Dim portNm As Integer = Val(cSet.PortNum(Group1.Item(i), ScanName))
                Dim HostName As String = Group1.Item(i)
                Dim IPAddress As String = cSet.IPAddress(Group1.Item(i), ScanName)
                Dim Comments As String = cSet.Comments(Group1.Item(i), ScanName)
                w.WriteLine("<tr>")
                w.WriteLine("<td width=33%><a href=""http://" & System.Net.WebUtility.HtmlEncode(HostName) & ":" & portNm & """>" & System.Net.WebUtility.HtmlEncode(HostName) & "</td>")
                w.WriteLine("<td width=33%><a href=""http://" & System.Net.WebUtility.HtmlEncode(IPAddress) & ":" & portNm & """>" & System.Net.WebUtility.HtmlEncode(IPAddress) & "</td>")
                w.WriteLine("<td width=34%>" & System.Net.WebUtility.HtmlEncode(Comments) & "</td>")
                w.WriteLine("</tr>")
            Next

            w.Flush()
            ' Closing the writer also closes the underlying FileStream.
            w.Close()
        Catch ex As Exception
            ' The error is only shown to the user; Start still goes on to open Dest.
            MsgBox(ex.Message)
            Exit Sub
        End Try

    End Sub

    Public Sub Start(ByVal ScanName As String)
        MyScanName = ScanName
        SelectFile()
        If Dest = "" Then
            Me.Close()
            Exit Sub
        End If
        ' Runs after SelectFile because it writes to the path that SelectFile stores in Dest.
        ToHTML(ScanName)
        Try
            ' Opening the path by itself hands the page to its associated program; any failure
            ' here is ignored.
            Process.Start(Dest)
        Catch ex As Exception
        End Try
        Me.Close()
    End Sub

    Private Sub SelectFile()
        dlg1.AddExtension = True
        dlg1.CheckFileExists = False
        dlg1.DefaultExt = ".htm"
        ' The scan name is the suggested file name, and AddExtension with DefaultExt turns a typed
        ' "Lab" into "Lab.htm".
        dlg1.FileName = MyScanName
        dlg1.Filter = "HTML Files|*.htm"
        dlg1.Title = "Saving to HTML"

        If dlg1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dest = dlg1.FileName
        Else
            ' An empty Dest is the cancel signal that Start checks.
            Dest = ""
        End If
        aKey.Flush()
    End Sub

    Private Sub frmExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
