Imports System.IO
Public Class clsCompanies
    Private _SettingsPath As String
    Public Sub New()

    End Sub
    Private Sub LoadCompanies()
        ' Loading is skipped entirely when the DataPath folder is missing.
        If Directory.Exists(DataPath) = True Then

        End If
    End Sub
End Class
