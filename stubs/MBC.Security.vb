' Stand-in for MBC.Security.SidTranslator, written from clsNetworkBrowser, its only caller: it
' names a SID (user key under HKEY_USERS) where the framework can, and gives "" otherwise.
Imports System.Security.Principal

Namespace MBC.Security

    Public Class SidTranslator
        Public Function GetName(ByVal sid As String) As String
            Try
                Return New SecurityIdentifier(sid).Translate(GetType(NTAccount)).Value
            Catch ex As Exception
                Return ""
            End Try
        End Function
    End Class

End Namespace
