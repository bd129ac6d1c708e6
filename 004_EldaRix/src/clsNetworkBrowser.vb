' Lists the accounts whose profiles are loaded on remote Windows computers by reading each
' machine's HKEY_USERS subkey names and translating those SIDs to account names. clsFindUser keeps
' the computer list and user name given to its constructor, and LocateUser calls WhosLoggedOn once
' per computer.
Imports clsNetwork.Network

Public Class clsNetworks

End Class

Public Class clsFindUser

    Dim mComputers() As String
    Dim mUsername As String
    Sub New(ByVal Computers() As String, ByVal Username As String)
        mComputers = Computers
        mUsername = Username
    End Sub

    Function LocateUser() As String()
        For i As Integer = 0 To UBound(mComputers)
            WhosLoggedOn(mComputers(i))
        Next
    End Function

    Function WhosLoggedOn(ByVal Computer As String) As String()
        ' Indexes 0 to 200; each name keeps its subkey's index, so skipped subkeys leave Nothing
        ' gaps.
        Dim returnValue(200) As String
        Dim ThisValue As String
        Dim myNames() As String

        Dim i As Integer
        Dim Value As String

        Try
            Dim sidT As New MBC.Security.SidTranslator

            Dim objRegKey As Microsoft.Win32.RegistryKey
            ' Each loaded profile appears under HKEY_USERS as a subkey named by its SID.
            objRegKey = Microsoft.Win32.RegistryKey.OpenRemoteBaseKey(Microsoft.Win32.RegistryHive.Users, Computer)
            myNames = New String(200) {}

            Try
                myNames = objRegKey.GetSubKeyNames
            Finally
                objRegKey.Close()
            End Try

            For i = 0 To UBound(myNames)
                ' Skips empty names, any name containing "classes", and .DEFAULT.
                If myNames(i) <> "" And InStr(LCase(myNames(i)), "classes") = 0 And LCase(myNames(i)) <> ".default" Then
                    ThisValue = myNames(i)
                    Value = ""
                    Try
                        ' A failed translation is swallowed, leaving Value empty so nothing is
                        ' stored.
                        Value = sidT.GetName(ThisValue)
                    Catch ex As Exception

                    End Try
                    If Value <> "" Then
                        returnValue(i) = Value
                    End If
                End If
            Next

        Catch ex As Exception

        End Try

        ' Errors opening the remote registry are swallowed, so an unreachable computer yields an
        ' array of Nothing.
        Return returnValue
    End Function

End Class
