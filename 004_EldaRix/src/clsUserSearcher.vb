''' <summary>
''' Searches every group from PS.GetGroups and each computer name GroupSettings lists for it, and
''' collects a UserInfo (group, host) wherever gComputer.LastUser contains the search text, ignoring
''' case. Results come back as an ArrayList of boxed UserInfo values. Exceptions are swallowed at
''' every level, so a failure yields the partial list gathered so far.
''' </summary>
Public Class clsUserSearcher
    Private UserName As String
    Public Sub New(_UserName As String)
        UserName = _UserName
    End Sub
    Public Structure UserInfo
        Dim HostName As String
        Dim GroupName As String

    End Structure
    Public Function FindNow() As ArrayList
        Dim _ReturnArray As New ArrayList

        Dim _Groups(,) As String
        _Groups = PS.GetGroups

        Try
            If _Groups.GetLength(0) > 0 Then
                ' UBound on the two-dimensional array gives the upper bound of its first
                ' dimension, one row per group, and column 0 holds the group name.
                For q = 0 To UBound(_Groups)
                    Try
                        Dim _Names As New ArrayList
                        _Names = GroupSettings.GetComputerNames(_Groups(q, 0))
                        ' A failure while checking one host skips only the remaining hosts of this
                        ' group, and the outer loop carries on with the next group.
                        Try
                            For qw = 0 To _Names.Count - 1
                                Dim _Res = InStr(LCase(gComputer.LastUser(_Names(qw), _Groups(q, 0))), LCase(UserName))
                                ' InStr returns a 1-based position, or 0 when not found, so this
                                ' is a substring match: "smith" matches "DOMAIN\JSmith".
                                If InStr(LCase(gComputer.LastUser(_Names(qw), _Groups(q, 0))), LCase(UserName)) > 0 Then
                                    Dim tmpArray As New UserInfo()
                                    tmpArray.GroupName = _Groups(q, 0)
                                    tmpArray.HostName = _Names(qw)
                                    _ReturnArray.Add(tmpArray)
                                End If
                            Next
                        Catch ex As Exception

                        End Try

                    Catch ex As Exception

                    End Try
                Next
            End If
        Catch ex As Exception

        End Try
Return _ReturnArray
    End Function
End Class
