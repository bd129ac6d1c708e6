''' <summary>
''' Sends a typed message to one or more computers by writing one Net send line per computer into
''' send.bat in the startup folder and then running that batch file. The caller sets ComputerName to
''' a comma-separated list before Send is clicked, and empty entries, as in "a,,b" or from a
''' trailing comma, are skipped.
''' </summary>
Public Class frmNetSendMessage

    Public ComputerName As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub cmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        Dim StartPath As String = Application.StartupPath() + "\send.bat"
        Dim t As New Process
        Dim computers() As String
        computers = Split(ComputerName, ",")
        ' The StreamWriter replaces any existing send.bat, so each send runs only the current
        ' message.
        Dim StreamObj As New IO.StreamWriter(StartPath)
        Dim c As Integer
        For c = 0 To UBound(computers)
            If computers(c) <> "" Then
                StreamObj.WriteLine("Net send " & EscapeBatchText(computers(c)) & " " & EscapeBatchText(txtmessage.Text) & vbNewLine)
            End If
        Next
        StreamObj.Flush()
        StreamObj.Close()
        Try
            ' Starting the .bat path lets the shell run it. A failure is reported, and the form
            ' closes either way.
            Process.Start(StartPath)
        Catch ex As Exception
            MsgBox("Error attempting to send message." & vbNewLine & ex.Message)
        End Try
        Me.Close()
    End Sub

    'Keeps text written into the batch file from being run as commands.
    Private Shared Function EscapeBatchText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        ' Carets are doubled first so the carets added below are not doubled again, and % is
        ' doubled so that batch prints it literally. For example, "50% & up" becomes "50%% ^& up".
        Dim result As String = value.Replace("^", "^^").Replace("%", "%%")
        For Each special As String In New String() {"&", "|", "<", ">", "(", ")"}
            result = result.Replace(special, "^" & special)
        Next
        ' Line breaks become spaces so that a multi-line message stays on one command line.
        Return result.Replace(vbCr, " ").Replace(vbLf, " ")
    End Function
End Class
