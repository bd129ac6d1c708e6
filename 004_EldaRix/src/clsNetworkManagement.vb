Imports System.Management
Imports System.Timers

''' <summary>
''' A networking class for any local or remote windows related functions.
''' </summary>
Public Class clsNetworkManagement

#Region " WaitTime for Restarts "

    Private ComputerName As String
    Private Force As Boolean
    Private WaitTime As Integer
    Private WithEvents WaitTimer As New Timers.Timer
    Private WaitCredentials As Boolean
    Private WaitUser As String
    Private WaitPassword As String

#End Region

#Region " Constructors "

    Public Property ForceReboot() As Boolean
        Get
            Return Force
        End Get
        Set(ByVal value As Boolean)
            Force = value
        End Set
    End Property

    Public Property cName() As String
        Get
            Return ComputerName
        End Get
        Set(ByVal value As String)
            ComputerName = value
        End Set
    End Property

    Public Property TimeToWait() As Integer
        Get
            Return WaitTime
        End Get
        Set(value As Integer)
            WaitTime = value
        End Set
    End Property
#End Region

#Region " Methods for Restarts "

    Public Function Reboots(ByVal Computer As String) As String
        Dim myConnection As ConnectionOptions = New ConnectionOptions()
        Dim myScope As ManagementScope
        Dim thePath As String = "\\" & Computer & "\root\cimv2"
        Dim myValues() As String
        myValues = GetUserName(SelectedGroup, Computer)
        If myValues(0) <> "" And myValues(1) <> "" Then
            myConnection.Username = myValues(0)
            myConnection.Password = myValues(1)
            myScope = New ManagementScope(thePath, myConnection)
        Else
            myScope = New ManagementScope(thePath)
        End If
        Try
            Dim myQuery As New ObjectQuery("SELECT * FROM Win32_OperatingSystem")
            Dim mySearcher As New ManagementObjectSearcher(myScope, myQuery)
            Dim myObjectCollection As ManagementObjectCollection = mySearcher.Get()
            For Each myManagementObject As ManagementObject In myObjectCollection
                'restart across network
                Dim InP() As String = {""}
                myManagementObject.InvokeMethod("Reboot", InP)
                Return "Rebooting " & Computer
            Next
        Catch ex As Exception
            Return "Failed to reboot the computer.  Reason: " & ex.Message

        End Try
    End Function

    Public Sub Reboot()
        If WaitTime > 0 Then
            WaitCredentials = False
            WaitTimer.Interval = WaitTime
            WaitTimer.Start()
        Else
            Reboot2()
        End If
    End Sub

    Private Sub Reboot2()
        Dim myConnection As New ConnectionOptions()
        Dim myScope As ManagementScope
        Dim thePath As String = "\\" & ComputerName & "\root\cimv2"
        Dim myValues() As String
        myValues = GetUserName(SelectedGroup, ComputerName)
        If myValues(0) <> "" And myValues(1) <> "" Then
            myConnection.Username = myValues(0)
            myConnection.Password = myValues(1)
            myScope = New ManagementScope(thePath, myConnection)
        Else
            myScope = New ManagementScope(thePath)
        End If
        Try
            Dim myQuery As New ObjectQuery("SELECT * FROM Win32_OperatingSystem")
            Dim mySearcher As New ManagementObjectSearcher(myScope, myQuery)
            Dim myObjectCollection As ManagementObjectCollection = mySearcher.Get()
            For Each myManagementObject As ManagementObject In myObjectCollection
                'restart across network
                Dim InP(2) As String
                If Force = True Then
                    '6 - Forces a shut down and restarts the computer
                    '2 - Forces a reboot
                    'Array value corresponds to (Params) below
                    InP(0) = "6"

                    'force value (not supported by all versions of windows)
                    '0 - Does not over-ride programs accessing various saved files
                    InP(1) = "0"
                Else
                    InP(0) = "2"
                End If

                myManagementObject.InvokeMethod("Win32Shutdown", InP)
                '0 - Logoff (End session that user is currently logged into)
                '1 - Shutdown (Shutdown computer)
                '2 - Reboot (Win9x and WinME only - 
                '            Does not restart computer, restarted explorer such as desktop, reparses registry)'
                '4 - Force Logoff (No window option to end session)
                '5 - Force Shutdown (Shutdown computer with no window option)
                '6 - Force Reboot (Win9x and WinME only - Same as Reboot except with no window option)
                '8 - Power Off (Shutdown the computer and turn off the power)
                '12 - Force Power off (Shutdown the computer and turn off the power with no window action)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub Reboot(ByVal username As String, ByVal password As String)
        If WaitTime > 0 Then
            WaitCredentials = True
            WaitUser = username
            WaitPassword = password
            WaitTimer.Interval = WaitTime
            WaitTimer.Start()
        Else
            Reboot2(username, password)
        End If
    End Sub

    Private Sub Reboot2(ByVal Username As String, ByVal Password As String)
        Dim myConnection As New ConnectionOptions()
        Dim myScope As ManagementScope
        Dim thePath As String = "\\" & ComputerName & "\root\cimv2"
        Dim myValues() As String
        If Username <> "" And Password <> "" Then
            myValues = New String() {Username, Password}
        Else
            myValues = GetUserName(SelectedGroup, ComputerName)
        End If
        If myValues(0) <> "" And myValues(1) <> "" Then
            myConnection.Username = myValues(0)
            myConnection.Password = myValues(1)
            myScope = New ManagementScope(thePath, myConnection)
        Else
            myScope = New ManagementScope(thePath)
        End If
        Try
            Dim myQuery As New ObjectQuery("SELECT * FROM Win32_OperatingSystem")
            Dim mySearcher As New ManagementObjectSearcher(myScope, myQuery)
            Dim myObjectCollection As ManagementObjectCollection = mySearcher.Get()
            For Each myManagementObject As ManagementObject In myObjectCollection
                'restart across network
                Dim InP(2) As String
                If Force = True Then
                    '6 - Forces a shut down and restarts the computer
                    'Array value corresponds to (Params) below
                    InP(0) = "6"

                    'force value (not supported by all versions of windows)
                    '0 - Does not over-ride programs accessing various saved files
                    InP(1) = "0"
                End If

                myManagementObject.InvokeMethod("Reboot", InP)
                '0 - Logoff (End session that user is currently logged into)
                '1 - Shutdown (Shutdown computer)
                '2 - Reboot (Win9x and WinME only - 
                '            Does not restart computer, restarted explorer such as desktop, reparses registry)'
                '4 - Force Logoff (No window option to end session)
                '5 - Force Shutdown (Shutdown computer with no window option)
                '6 - Force Reboot (Win9x and WinME only - Same as Reboot except with no window option)
                '8 - Power Off (Shutdown the computer and turn off the power)
                '12 - Force Power off (Shutdown the computer and turn off the power with no window action)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


#End Region

#Region " WaitTime Methods "

    Private Sub TimerTicked(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles WaitTimer.Elapsed
        WaitTimer.Stop()
        If WaitCredentials Then
            Reboot2(WaitUser, WaitPassword)
        Else
            Reboot2()
        End If
    End Sub

#End Region

End Class
