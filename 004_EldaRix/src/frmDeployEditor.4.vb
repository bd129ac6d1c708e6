Imports System.IO
Partial Public Class frmDeployEditor

    ''' <summary>
    ''' Opens the editor on the profile folder PS.ProfilePath\ProfileName; "" starts a new profile.
    ''' </summary>
    Public Sub New(ByVal ProfileName As String)
        InitializeComponent()
        MyProfileName = ProfileName
        AllProfilesFolder = PS.ProfilePath
        Try
            PushPathFolder = Path.GetDirectoryName(PS.PushPath)
        Catch ex As Exception
        End Try
        If ProfileName <> "" Then
            IsEditing = True
            MyProfileFolder = AllProfilesFolder & "\" & ProfileName
            txtProfileName.Text = ProfileName
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the Hosts value (the server's AuthHosts list, entries joined by ":") from the
    ''' authorised-hosts list box.
    ''' </summary>
    Private Sub RefreshHost()
        Dim Entries As New List(Of String)
        For Each Item As Object In Connections_lstAuthHosts.Items
            Entries.Add(Item.ToString)
        Next
        Hosts = Join(Entries.ToArray, ":")
    End Sub

End Class
