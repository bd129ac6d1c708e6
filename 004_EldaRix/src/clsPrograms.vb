Imports Microsoft.Win32

''' <summary>
''' The programs installed on a computer, read from the Uninstall keys of its registry (the 64-bit
''' view and the 32-bit Wow6432Node view) through the remote registry. With a user name set, the
''' computer is first authenticated to with it.
''' </summary>
Public Class clsPrograms
    Public UserName As String = ""
    Public Password As String = ""
    Public ComputerName As String = ""

    Public Class Program
        Public Name As String
        Public UninstallPath As String
    End Class

    Private Shared ReadOnly UninstallKeys() As String = {"SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall", "SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Uninstall"}

    ''' <summary>
    ''' One entry per Uninstall subkey that has a DisplayName and is not a system component or
    ''' an update of another product. Errors are logged and end the read with what was found.
    ''' </summary>
    Public Function GetPrograms_Reg() As List(Of Program)
        Dim Programs As New List(Of Program)
        If UserName <> "" Then
            Try
                AuthUser(UserName, Password, ComputerName)
            Catch ex As Exception
                DW(ex.ToString)
            End Try
        End If
        Dim rk As RegistryKey = Nothing
        Try
            rk = RegistryKey.OpenRemoteBaseKey(RegistryHive.LocalMachine, ComputerName)
            For Each KeyName As String In UninstallKeys
                Dim Uninstall As RegistryKey = rk.OpenSubKey(KeyName, False)
                If Uninstall Is Nothing Then Continue For
                For Each SubName As String In Uninstall.GetSubKeyNames
                    Dim Entry As RegistryKey = Uninstall.OpenSubKey(SubName, False)
                    If Entry Is Nothing Then Continue For
                    Dim Name As String = CStr(Entry.GetValue("DisplayName", ""))
                    If Name <> "" And Val(Entry.GetValue("SystemComponent", 0)) = 0 And CStr(Entry.GetValue("ParentKeyName", "")) = "" Then
                        Dim P As New Program
                        P.Name = Name
                        P.UninstallPath = CStr(Entry.GetValue("UninstallString", ""))
                        Programs.Add(P)
                    End If
                    Entry.Close()
                Next
                Uninstall.Close()
            Next
        Catch ex As Exception
            DW("Reading the installed programs of " & ComputerName & " failed: " & ex.ToString)
        Finally
            If rk IsNot Nothing Then rk.Close()
        End Try
        Return Programs
    End Function
End Class
