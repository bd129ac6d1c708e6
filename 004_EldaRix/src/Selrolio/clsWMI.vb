Imports System.Management

Namespace Selrolio
''' <summary>
''' WMI calls on one remote computer (root\cimv2). OsName and ControlVNCService connect with the
''' credentials stored for the computer in the selected group, as clsNetworkManagement does;
''' ChangeWindowsPassword with the credentials it is given, else as the current user. A failure
''' leaves its message in LastError.
''' </summary>
Public Class clsWMI
    Private ComputerName As String
    Private _LastError As String = ""

    ' The service names the VNC servers the program deploys install under.
    Private Const VNCServices As String = "Name='WinVNC' OR Name='uvnc_service' OR Name='tvnserver' OR Name='WinVNC4'"

    Public Sub New(ByVal Computer As String)
        ComputerName = Computer
    End Sub

    Public ReadOnly Property LastError() As String
        Get
            Return _LastError
        End Get
    End Property

    ''' <summary>
    ''' The operating system's caption and service pack, as "caption|service pack"; "" when the
    ''' computer can't be asked.
    ''' </summary>
    Public ReadOnly Property OsName() As String
        Get
            Try
                Dim Searcher As New ManagementObjectSearcher(GetScope("", ""), New ObjectQuery("SELECT Caption, CSDVersion FROM Win32_OperatingSystem"))
                For Each OS As ManagementObject In Searcher.Get()
                    Return Trim(CStr(OS("Caption"))) & "|" & Trim(CStr(OS("CSDVersion")))
                Next
            Catch ex As Exception
                _LastError = ex.Message
                DW("WMI OsName on " & ComputerName & ": " & ex.ToString)
            End Try
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Command is "start" or "stop"; it is applied to every VNC service found on the computer.
    ''' Returns True when at least one service accepted it.
    ''' </summary>
    Public Function ControlVNCService(ByVal Command As String) As Boolean
        Dim Method As String
        Select Case LCase(Command)
            Case "start"
                Method = "StartService"
            Case "stop"
                Method = "StopService"
            Case Else
                _LastError = "Unknown service command: " & Command
                Return False
        End Select
        Dim Done As Boolean = False
        Try
            Dim Searcher As New ManagementObjectSearcher(GetScope("", ""), New ObjectQuery("SELECT * FROM Win32_Service WHERE " & VNCServices))
            For Each Service As ManagementObject In Searcher.Get()
                ' 0 is success; 10 means the service already runs, 5 that it is already stopped.
                Dim Result As Integer = CInt(Service.InvokeMethod(Method, Nothing))
                DW(Method & " " & Service("Name") & " on " & ComputerName & " returned " & Result)
                If Result = 0 Or Result = 10 Or Result = 5 Then
                    Done = True
                Else
                    _LastError = Method & " " & Service("Name") & " returned " & Result
                End If
            Next
            If Not Done And _LastError = "" Then _LastError = "No VNC service found on " & ComputerName
        Catch ex As Exception
            _LastError = ex.Message
            DW("WMI " & Method & " on " & ComputerName & ": " & ex.ToString)
        End Try
        Return Done
    End Function

    ''' <summary>
    ''' Sets a local account's password by running net user on the computer (Win32_Process.Create).
    ''' True when the command was started there.
    ''' </summary>
    Public Function ChangeWindowsPassword(ByVal UserName As String, ByVal NewPassword As String, Optional ByVal AdminUser As String = "", Optional ByVal AdminPassword As String = "") As Boolean
        Try
            Dim Scope As ManagementScope
            If AdminUser <> "" Then
                Scope = GetScope(AdminUser, AdminPassword)
            Else
                Scope = New ManagementScope("\\" & ComputerName & "\root\cimv2")
            End If
            Dim Proc As New ManagementClass(Scope, New ManagementPath("Win32_Process"), Nothing)
            Dim InParams As ManagementBaseObject = Proc.GetMethodParameters("Create")
            InParams("CommandLine") = "cmd.exe /c net user """ & UserName & """ """ & NewPassword & """"
            Dim OutParams As ManagementBaseObject = Proc.InvokeMethod("Create", InParams, Nothing)
            Dim Result As Integer = CInt(OutParams("ReturnValue"))
            If Result = 0 Then Return True
            _LastError = "Win32_Process.Create returned " & Result
        Catch ex As Exception
            _LastError = ex.Message
            DW("WMI ChangeWindowsPassword on " & ComputerName & ": " & ex.ToString)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' With no user given, the stored credentials of the computer in the selected group are used
    ''' when there are any.
    ''' </summary>
    Private Function GetScope(ByVal User As String, ByVal Password As String) As ManagementScope
        Dim thePath As String = "\\" & ComputerName & "\root\cimv2"
        If User = "" Then
            Try
                Dim myValues() As String = GetUserName(SelectedGroup, ComputerName)
                User = myValues(0)
                Password = myValues(1)
            Catch ex As Exception
                User = ""
            End Try
        End If
        If User <> "" And Password <> "" Then
            Dim myConnection As New ConnectionOptions()
            myConnection.Username = User
            myConnection.Password = Password
            Return New ManagementScope(thePath, myConnection)
        End If
        Return New ManagementScope(thePath)
    End Function
End Class
End Namespace
