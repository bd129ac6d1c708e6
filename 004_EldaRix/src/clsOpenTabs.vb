''' <summary>
''' Keeps a serializable list of open tabs, each naming a computer, its address, a group and a
''' display name. AddComputer skips a computer-and-group pair that already exists. RemoveComputer
''' drops every entry matching both, ignoring case, and RemoveAll swaps in an empty list.
''' </summary>
<Serializable()>
Public Class clsOpenTabs

    Public Computers As New List(Of clsTabType)

    Public Structure clsTabType

        Public ComputerName As String
        Public Address As String
        Public GroupName As String
        Public Name As String

    End Structure

    Public Sub AddComputer(ByVal ComputerName As String, ByVal Address As String, ByVal GroupName As String, ByVal name As String)

        Dim exists As Boolean = False
        Try
            For Each tab As clsTabType In Computers
                ' Only ComputerName and GroupName form the key, compared with =, so a repeat add
                ' with a different Address or Name keeps the first entry unchanged.
                If tab.ComputerName = ComputerName And tab.GroupName = GroupName Then
                    exists = True
                End If

            Next
        Catch ex As Exception
        End Try

        If Not exists Then

            Dim newTab As New clsTabType
            newTab.Address = Address
            newTab.ComputerName = ComputerName
            newTab.GroupName = GroupName
            newTab.Name = name
            Computers.Add(newTab)

        End If

    End Sub


    Public Sub RemoveComputer(ByVal ComputerName As String, ByVal GroupName As String)

        Try
            ' Walks backwards so RemoveAt never shifts an entry that is still to be visited. An
            ' entry with a Nothing name throws, which goes to DW and ends the loop.
            For i As Integer = Computers.Count - 1 To 0 Step -1
                If Computers(i).ComputerName.ToLower = ComputerName.ToLower And Computers(i).GroupName.ToLower = GroupName.ToLower Then
                    Computers.RemoveAt(i)
                End If
            Next
        Catch ex As Exception
            DW(ex.ToString)
        End Try
    End Sub

    Public Sub RemoveAll()

        Computers.Clear()
        ' A new list is assigned after Clear, so code still holding the old reference sees it
        ' empty but never sees later additions.
        Computers = New List(Of clsTabType)

    End Sub


End Class
