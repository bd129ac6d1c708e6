' Prefixes each entry with the current local time and " - ", then raises LogChanged with that
' line; exceptions thrown by handlers are swallowed.
Imports System.Threading
Imports System.Timers

Public Class clsLog
    Public Event LogChanged(ChangedLine As String)
    Dim _LogPath As String = ""
    Dim LastLine As String = ""
    Private WithEvents tm As Timers.Timer
    Public Sub New(LogPath As String)
        _LogPath = LogPath
    End Sub
    Public Sub WriteEntry(text As String)
        Try
            RaiseEvent LogChanged(Now.ToString + " - " + text)
        Catch ex As Exception

        End Try
    End Sub
End Class
