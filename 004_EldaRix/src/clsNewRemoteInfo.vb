' Gathers details about a remote Windows machine by reading its HKLM registry over the network,
' after first trying to switch on the RemoteRegistry service with sc.exe. GetInfo drives the work.
' It calls StartRemoteReg, then reads the UAC policy, the OS version keys, the computer name and
' the Program Files paths. It returns them in a HostDetails value and also sets the public flag
' fields on the instance. Host names pass IsSafeHost before they go into any sc.exe command line.
' Errors go to DW or to ErrMessage and HostDetails.Err, so callers check fields rather than catch
' exceptions, except from GetOSVer.
Imports Microsoft.Win32

Public Class clsNewRemoteInfo

    Private MyComputer As String

    Public X64 As Boolean = False
    Public Vista7 As Boolean = False
    Public WinXP As Boolean = False
    Public Win8 As Boolean = False
    Public Win10 As Boolean = False
    Public WindowsVersion As String
    Public NoRemoteRegistry As Boolean = False
    ''' <summary>
    ''' Written only by GetInfo, to "x64" or "x86", and read back through Arc.
    ''' </summary>
    Private _Arc As String
    Public ProgramFiles As String
    Public ErrMessage As String
    ''' <summary>
    ''' Holds Val of the remote EnableLUA value, e.g. 1 when that value is 1; stays 0 until GetInfo
    ''' reads it.
    ''' </summary>
    Public UAC As Integer = 0
    Public WindowsDirectory As String

    Public Property Arc As String
        Get
            Return _Arc
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    ''' <summary>
    ''' Accepts only letters, digits, '.', '-', '_' and ':', so the host cannot add extra arguments
    ''' or shell syntax when it is joined into an sc.exe command line. Nothing and "" return True
    ''' because there is no character to reject. Char.IsLetterOrDigit also accepts non-ASCII
    ''' letters.
    ''' </summary>
    Private Function IsSafeHost(ByVal Address As String) As Boolean

        For Each c As Char In If(Address, "")
            If Not (Char.IsLetterOrDigit(c) OrElse c = "."c OrElse c = "-"c OrElse c = "_"c OrElse c = ":"c) Then Return False
        Next
        Return True

    End Function

    ''' <summary>
    ''' Sets the target's RemoteRegistry service to start automatically, then starts it, with the
    ''' window hidden and waiting for each sc.exe run to end. Configuring first means the service
    ''' also starts after a reboot. True only means both Shell calls returned; the sc.exe exit code
    ''' is not inspected.
    ''' </summary>
    Public Function StartRemoteReg(ByVal Address As String) As Boolean

        StartRemoteReg = False

        If Not IsSafeHost(Address) Then Return False

        Try
            Shell("sc.exe \\" & Address & " config RemoteRegistry start= auto", vbHide, True)
            Shell("sc.exe \\" & Address & " start RemoteRegistry", vbHide, True)
            StartRemoteReg = True

        Catch ex As Exception
            DW(ex.ToString)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returned by GetInfo. Fields that are never assigned stay Nothing, and UAC holds the integer
    ''' as text, e.g. "1".
    ''' </summary>
    Structure HostDetails
        Public ComputerName As String
        Public IPAddress As String
        Public OSVersion As String
        Public CSDVersion As String
        Public OSName As String
        Public Arc As String
        Public ProgramFiles As String
        Public UAC As String
        Public SystemRoot As String
        Public Err As String
    End Structure

    Public Function GetInfo(hostName As String) As HostDetails

        Try
            ' The return value is ignored, so the registry reads below are tried even when
            ' starting the service fails, for example when it is already running.
            StartRemoteReg(hostName)
        Catch ex As Exception
            DW(ex.ToString)

        End Try

        ' The UAC read has its own Try, so a failure here only reaches DW; it neither stops the OS
        ' reads below nor sets Err.
        Try

            'Get UAC
            Dim rk As RegistryKey = RegistryKey.OpenRemoteBaseKey(RegistryHive.LocalMachine, hostName)
            Dim rRoot As RegistryKey = rk.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", False)
            If rRoot Is Nothing Then rk.Close()
            UAC = Val(rRoot.GetValue("EnableLUA"))
            GetInfo.UAC = UAC
            rRoot.Close()
            rk.Close()

        Catch ex As Exception
            DW(ex.ToString)
        End Try

        Try

            'OSCaption & OSName
            Dim rk As RegistryKey = RegistryKey.OpenRemoteBaseKey(RegistryHive.LocalMachine, hostName)
            Dim rRoot As RegistryKey = rk.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion", False)
            Dim BuildLab As String = rRoot.GetValue("BuildLab")
            Dim BuildPabEX As String = rRoot.GetValue("BuildPabEX")
            GetInfo.CSDVersion = rRoot.GetValue("CSDVersion")
            GetInfo.OSVersion = rRoot.GetValue("CurrentVersion")
            GetInfo.OSName = rRoot.GetValue("ProductName")
            GetInfo.SystemRoot = rRoot.GetValue("SystemRoot")

            ' Thresholds compare Val of CurrentVersion. "6.1" gives 6.1, which is above 5.9 and
            ' below 6.2, so Vista7 is set but Win8 (which needs more than 6.1) is not. "6.3" sets
            ' Win8 and "5.1" sets WinXP. These flags are only ever set to True here, so on a
            ' reused instance a flag set for an earlier host stays set.
            If Val(GetInfo.OSVersion) > 5.9 And Val(GetInfo.OSVersion) < 6.2 Then
                Vista7 = True
            End If

            If Val(GetInfo.OSVersion) > 6.1 Then
                Win8 = True
            End If
            If Val(GetInfo.OSVersion) < 5.3 Then
                WinXP = True
            End If

            ' InStr returns the position of "10" in ProductName, or 0 when it is absent. And-ing
            ' that Integer with the Boolean comparison (-1 or 0) keeps it nonzero only when both
            ' hold, so the If treats it as True.
            If InStr(GetInfo.OSName, "10") And Val(GetInfo.OSVersion) > 6.2 Then
                Win10 = True
            End If

            ' Same SystemRoot value as HostDetails.SystemRoot, kept on the instance as well.
            WindowsDirectory = rRoot.GetValue("SystemRoot")

            ' ComputerName
            rRoot.Close()
            rRoot = rk.OpenSubKey("SYSTEM\CurrentControlSet\Control\ComputerName", False)
            GetInfo.ComputerName = rRoot.GetValue("ComputerName")

            ' Platform : 64 bit or 32 bit
            rRoot.Close()
            rRoot = rk.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion", False)

            Try

                ' When the "ProgramFilesDir (x86)" value exists and contains "x86", the host
                ' counts as 64-bit and ProgramFiles gets that 32-bit folder. A missing value makes
                ' InStr return 0, which falls to the x86 branch.
                If InStr(rRoot.GetValue("ProgramFilesDir (x86)"), "x86") Then
                    ProgramFiles = rRoot.GetValue("ProgramFilesDir (x86)")
                    GetInfo.ProgramFiles = ProgramFiles
                    X64 = True
                    _Arc = "x64"
                Else
                    X64 = False
                    _Arc = "x86"
                    ProgramFiles = rRoot.GetValue("ProgramFilesDir")
                    GetInfo.ProgramFiles = ProgramFiles
                End If

            Catch ex As Exception
                ' Any error while reading the x86 value falls back to the same 32-bit answer as
                ' the Else branch.
                X64 = False
                _Arc = "x86"
                ProgramFiles = rRoot.GetValue("ProgramFilesDir")
                GetInfo.ProgramFiles = ProgramFiles

            End Try

            rRoot.Close()
            rk.Close()

        Catch ex As Exception
            ' Only failures in this block reach ErrMessage and Err; the returned HostDetails keeps
            ' whatever fields were set before the failure.
            ErrMessage = ex.ToString
            GetInfo.Err = ErrMessage
        End Try

    End Function

    Sub New()

    End Sub

    Private Function GetUAC(Address) As Boolean

        GetUAC = False

    End Function

    ''' <summary>
    ''' Reads only ProductName from the remote registry, without starting the service and without a
    ''' Try, so connection or missing-key errors reach the caller.
    ''' </summary>
    Public Function GetOSVer(ByVal HostName As String) As String

        Dim key As RegistryKey = RegistryKey.OpenRemoteBaseKey(RegistryHive.LocalMachine, HostName)
        Dim rk2 As RegistryKey = key.OpenSubKey("Software\Microsoft\Windows NT\currentVersion")
        GetOSVer = rk2.GetValue("ProductName")
        rk2.Close()
        key.Close()

    End Function

    ''' <summary>
    ''' Starts RemoteRegistry on a validated host without changing its start type and waits for
    ''' sc.exe to finish; an invalid name returns silently.
    ''' </summary>
    Public Sub QuickConfig(hostname As String)

        If Not IsSafeHost(hostname) Then Exit Sub

        Shell("sc.exe \\" & hostname & " start RemoteRegistry", vbHide, True)

    End Sub

End Class
