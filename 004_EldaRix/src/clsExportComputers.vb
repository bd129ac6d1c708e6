Imports System.IO
Public Class ComputerObject
    Public HostName As String
    Public IPAddress As String
    Public FoundVNC As String
    Public HasRDP As String
    Public Pinged As String
    Public LastUsers As String
    Public Comments As String
    Public LastPolled As String
    Public LastAccessed As String
    Public LastUp As String
    Public VNCVersion As String
    Public Location As String
    Public Mac As String

End Class
Public Class ExportedComputers
    Public Computers As List(Of ComputerObject) = New List(Of ComputerObject)


End Class
Public Class clsImportComputers
    Private Computers As ArrayList
    Private srcFile As String
    Private DestGroup As String
    Public Sub New(FileName As String, _DestGroup As String)
        srcFile = FileName
        DestGroup = _DestGroup
    End Sub
    Public Function ImportComputers() As Boolean
        Computers = New ArrayList
        ' The section names of srcFile under the vncscan root replace the list. The method always
        ' returns True.
        Dim x As New clsXML.Settings("vncscan", srcFile)
        Computers = x.GetSectionNamesAL
        Return True
    End Function
End Class
Public Class ExportComputers
    Private Computers As ArrayList = New ArrayList
    Private DestFolder As String
    Private GroupName As String
    Public Sub New(_computers As ArrayList, _GroupName As String, _destFolder As String)
        Computers = _computers
        DestFolder = _destFolder
        GroupName = _GroupName
    End Sub
    Public Function WriteFile() As String
        Dim xmlIn As New clsXML.Settings("vncscan", DestFolder)

        Dim strGroup As String
        ' Add computers
        Try
            ' The group's rows as the list shows them, one column a key.
            Dim GroupTable As DataTable = New clsClientListComputers(GroupName).GetComputersDS().Tables(0)
            For i As Integer = 0 To Computers.Count - 1
                Dim o = Computers.Item(i)
                Dim value As New lComputer
                If Not o Is Nothing Then
                    ' A Nothing entry is exported as a new, empty lComputer.
                    value = CType(o, lComputer)
                End If
                Dim cmp = value
                For Each Row As DataRow In GroupTable.Rows
                    If Row("HostName").ToString = cmp.HostName Then
                        ' Of the computer's own row, only the non-empty columns are copied.
                        For Each Column As DataColumn In GroupTable.Columns
                            If Not Row(Column).ToString = "" Then xmlIn.SaveSettingStr(cmp.HostName, Column.ColumnName, Row(Column).ToString)
                        Next
                    End If
                Next
            Next
        Catch ex As Exception

        End Try
        ' The path is returned even if the save below fails. The first error in the loop ends it,
        ' but entries already added are still saved.
        strGroup = DestFolder
        Try
            xmlIn.SaveDocument()
            xmlIn.Dispose()
        Catch ex As Exception

        End Try
        Return strGroup
    End Function
    Public Function GetXML() As String
        Return ""
    End Function
End Class
