' Gathers Windows helper routines: reading the Windows directory through kernel32, name and
' address lookups through System.Net.Dns, turning a plain password into a string through a native
' vp.dll routine, and adding the registry entries that Network Level Authentication needs on
' Windows XP. The methods share no instance state and can be called in any order. On failure the
' lookups return their input, and the timed lookup returns Nothing. EnableNLA reaches WMI by late
' binding and writes machine-wide registry values only when an entry is absent.
Imports System.Web
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices

Namespace Selrolio
Public Class CoolStuff
    Private Declare Function GetWindowsDirectory Lib "kernel32.dll" Alias _
            "GetWindowsDirectoryA" (ByVal lpBuffer As String, _
            ByVal nSize As Integer) As Integer

    Private Const HKEY_LOCAL_MACHINE = &H80000002

    ''' <summary>
    ''' Both imports use Ansi marshalling, so the Char arrays and returned strings cross as
    ''' single-byte text.
    ''' </summary>
    <DllImport("vp.dll", CharSet:=CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)>
    Private Shared Function vncEncryptPasswd(ByVal encryptedPasswd() As Byte, ByVal _passwd() As Char) As String
    End Function

    <DllImport("vp.dll", CharSet:=CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)>
    Private Shared Function vncDecryptPasswd(ByVal encryptedPasswd() As Char) As String
    End Function

    Public Function LocalWinDir() As String
        Dim lpBuffer As String   'the string buffer
        ' The API writes into this 250-space buffer and returns how many characters it copied. If
        ' the call fails it returns 0, so Left$ yields an empty string.
        lpBuffer = Space$(250)
        Dim Chars As Long        'the total chars to be copied into lpBuffer
        Chars = GetWindowsDirectory(lpBuffer, 250)
        lpBuffer = Left$(lpBuffer, Chars)
        Return lpBuffer
    End Function

    Public Shared Function ResolveToHostName(ByVal IP As String) As String
        Try

            ' get host name of IP address in DNS
            ResolveToHostName = System.Net.Dns.Resolve(IP).HostName
        Catch ex As Exception
            Return IP
        End Try
    End Function

    Public Shared Function ResolveToIP(ByVal HostName As String) As String
        Try
            ' get IP address of host name assigned in DNS server
            Dim ip As String = System.Net.Dns.GetHostName
            ' Only the first entry of the address list is used, whatever its address family. On
            ' failure the host name passed in is returned unchanged.
            ResolveToIP = System.Net.Dns.GetHostByName(HostName).AddressList(0).ToString
        Catch ex As Exception
            Return HostName
        End Try
    End Function

    Private Delegate Function GetHostEntryHandler(ip As String) As System.Net.IPAddress()

    ''' <summary>
    ''' Runs Dns.GetHostAddresses on a delegate thread and waits at most timeout milliseconds. The
    ''' result is the forward-lookup address array, or Nothing on timeout or error.
    ''' </summary>
    Public Function GetReverseDNS(ip As String, timeout As Integer) As System.Net.IPAddress()
        Try
            Dim task As New GetHostEntryHandler(AddressOf System.Net.Dns.GetHostAddresses)
            Dim result = task.BeginInvoke(ip, Nothing, Nothing)

            ' EndInvoke runs only after the wait handle has signalled, so it does not block here.
            If result.AsyncWaitHandle.WaitOne(timeout, False) Then
                Return task.EndInvoke(result)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function VNCEncryptedPassword(ByVal PlainTxtPass As String) As String
        ' Byte(16) declares 17 elements, indexes 0 to 16, and the loop below converts every one of
        ' them with Chr. If the native call throws, the string was never assigned and Nothing is
        ' returned.
        Dim _encrypedPass() As Byte = New Byte(16) {}
        Dim EncryptedTxtPass As String
        Try
            vncEncryptPasswd(_encrypedPass, PlainTxtPass)
            For i = 0 To UBound(_encrypedPass)
                EncryptedTxtPass = EncryptedTxtPass & Chr(_encrypedPass(i))

            Next

        Catch ex As Exception

        End Try
        Return EncryptedTxtPass
    End Function

    ''Does not work
    Public Sub GenerateKeys()
        Dim provider As RSACryptoServiceProvider = New RSACryptoServiceProvider()
        Dim Key As RSAParameters = provider.ExportParameters(False)


    End Sub


    Public Shared Sub EnableNLA()
        Dim ShouldDebug As Boolean = Module1.ShouldDebug
        Try
            ' The caller's debug flag is saved first so DW output can be forced on and the flag
            ' set back however this ends.
            Module1.ShouldDebug = True

            Const HKEY_LOCAL_MACHINE = &H80000002

            Dim RegPath = "SYSTEM\CurrentControlSet\Control\Lsa"
            Dim RegKey = "Security Packages"
            Dim RegSecProvPath = "SYSTEM\CurrentControlSet\Control\SecurityProviders"
            Dim RegSecProvKey = "SecurityProviders"
            Dim computer = "."
            Dim blnRestartReq As Boolean
            blnRestartReq = False
            Dim blnTSPKGPresent As Boolean
            blnTSPKGPresent = False
            ' If the query returns several rows, the loop keeps the values of the last one.
            Dim objWMIService = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & computer & "\root\cimv2")
            Dim colItems = objWMIService.ExecQuery("SELECT * FROM Win32_OperatingSystem")
            Dim strVersion
            Dim strServicePack
            For Each objItem In colItems
                strVersion = objItem.Version
                strServicePack = objItem.ServicePackMajorVersion
            Next


            ' Only versions starting with "5.1" continue. "5.1.2600" passes and "6.1.7601" stops
            ' here. A service pack below 3 also stops before any registry access.
            If Left(strVersion, 3) <> "5.1" Then
                DW("This script is only intended for Windows XP.")
                Exit Sub
            End If

            If Not strServicePack >= 3 Then
                DW("Please install the latest Windows XP Service Pack from Windows Update.")
                Exit Sub
            End If


            Dim objReg1

            objReg1 = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & computer & "\root\default:StdRegProv")

            ' Build Security Packages Section - Step 1

            Dim arrNames
            ' StdRegProv fills arrNames through its out parameter. If that does not yield an
            ' array, UBound throws and the empty Catch ends the method without changes.
            objReg1.GetMultiStringValue(HKEY_LOCAL_MACHINE, RegPath, RegKey, arrNames)

            Dim x
            x = UBound(arrNames)

            For y = 0 To x
                If arrNames(y) = "tspkg" Then
                    blnTSPKGPresent = True
                End If
            Next

            ' Build Security Packages Section - Step 2

            If (blnTSPKGPresent = True) Then
                DW("tspkg already added to HKLM\SYSTEM\CurrentControlSet\Control\Lsa")

            Else
                ' Example: {"kerberos","msv1_0"} has UBound 1, so the array grows to index 2 and
                ' "tspkg" is placed there before the whole list is written back.
                ReDim Preserve arrNames(x + 1)
                arrNames(x + 1) = "tspkg"
                objReg1.SetMultiStringValue(HKEY_LOCAL_MACHINE, RegPath, RegKey, arrNames)
                blnRestartReq = True
            End If

            ' Build Security Providers Section - Step 1

            Dim strProviders
            objReg1.GetStringValue(HKEY_LOCAL_MACHINE, RegSecProvPath, RegSecProvKey, strProviders)

            ' Build Security Providers Section - Step 2

            If InStr(CStr(strProviders), "credssp.dll", CompareMethod.Binary) Then
                DW("credssp.dll already added to HKLM\SYSTEM\CurrentControlSet\Control\SecurityProviders")
            Else
                strProviders = strProviders & ", credssp.dll"
                objReg1.SetStringValue(HKEY_LOCAL_MACHINE, RegSecProvPath, RegSecProvKey, strProviders)
                blnRestartReq = True
            End If


            ' The message box appears only when at least one of the two values was written during
            ' this call.
            If blnRestartReq = True Then
                DW("Settings updated. You will need to restart for the changes to become active.")
                MsgBox("Changes have been made to your PC to allow connections to RDP computers using Network Level Authentication.  You will need to reboot for this change to take effect.  For more information please see http://bit.ly/rdp7nla.")
            End If

            objReg1 = Nothing

        Catch ex As Exception

        Finally
            Module1.ShouldDebug = ShouldDebug
        End Try
    End Sub
End Class
End Namespace
