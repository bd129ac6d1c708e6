''' <summary>
''' Finds computers in every group whose host name contains the given text, ignoring case, and
''' returns them as ComputerInfo values in group order. The groups come from column 0 of
''' PS.GetGroups, and each group's names come from GroupSettings.GetComputerNames. A failure inside
''' one group skips the rest of that group's names and moves on to the next group.
''' </summary>
Public Class clsComputerSearcher

    Private ComputerName As String

    Public Structure ComputerInfo
        Dim HostName As String
        Dim GroupName As String
        Dim IPAddress As String
    End Structure


    Public Sub New(ByVal _ComputerName As String)
        ComputerName = _ComputerName
    End Sub

    Public Function FindNow() As ArrayList

        Dim arrResults As New ArrayList
        Dim arrCinfo(1000) As ComputerInfo
        Dim arrGroups(,) As String
        arrGroups = PS.GetGroups


        Try

            If arrGroups.GetLength(0) > 0 Then
                For i As Integer = 0 To UBound(arrGroups)
                    Try
                        Dim arrNames As New ArrayList
                        arrNames = GroupSettings.GetComputerNames(arrGroups(i, 0))

                        Try
                            For j As Integer = 0 To arrNames.Count - 1
                                ' Both sides are lowercased, so "lab" matches "LAB-PC1"; IPAddress
                                ' is not set on results.
                                If InStr(LCase(arrNames(j)), LCase(ComputerName)) > 0 Then
                                    Dim oResult As New ComputerInfo
                                    oResult.GroupName = arrGroups(i, 0)
                                    oResult.HostName = arrNames(j)
                                    arrResults.Add(oResult)
                                End If
                            Next j


                        Catch ex As Exception

                        End Try

                    Catch ex As Exception

                    End Try


                Next
            End If


        Catch ex As Exception

        End Try


        Return arrResults
    End Function

End Class
