' Stand-in for the outside networking code the program calls as clsNetwork.clsStuff /
' clsNetwork.LanWaker (and, through `Imports clsSelrolioNetworking.clsNetwork`, as bare clsStuff /
' LanWaker), written from its callers (frmMain, frmDeployVNC, frmComputerProperties,
' frmConnectStatus(Old), clsNoBackgroundScanner).
' GetMac reads this machine's neighbour (ARP) table; SendWOL sends a Wake-on-LAN magic packet.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Namespace clsNetwork

    Public Class clsStuff
        Private Const NoMac As String = "00-00-00-00-00-00"

        ' MAC of ip as "AA-BB-CC-DD-EE-FF" from the neighbour table, or 00-00-00-00-00-00 when the
        ' table has no complete entry for it.
        Public Shared Function GetMac(ByVal ip As String) As String
            ip = Trim(ip)
            If ip = "" Then Return NoMac
            Try
                ' /proc/net/arp: IP address, HW type, Flags, HW address, Mask, Device
                If File.Exists("/proc/net/arp") Then
                    For Each line As String In File.ReadAllLines("/proc/net/arp")
                        Dim f() As String = line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                        If f.Length >= 4 AndAlso f(0) = ip AndAlso f(2) <> "0x0" Then
                            Dim mac As String = FormatMac(f(3))
                            If mac <> NoMac Then Return mac
                        End If
                    Next
                End If
            Catch ex As Exception
            End Try
            Try
                ' `ip neigh show <ip>`: "<ip> dev eth0 lladdr aa:bb:cc:dd:ee:ff REACHABLE"
                Dim psi As New ProcessStartInfo("ip", "neigh show " & ip)
                psi.UseShellExecute = False
                psi.RedirectStandardOutput = True
                psi.CreateNoWindow = True
                Using p As Process = Process.Start(psi)
                    Dim output As String = p.StandardOutput.ReadToEnd()
                    p.WaitForExit(5000)
                    Dim f() As String = output.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                    For i As Integer = 0 To f.Length - 2
                        If f(i) = "lladdr" Then Return FormatMac(f(i + 1))
                    Next
                End Using
            Catch ex As Exception
            End Try
            Return NoMac
        End Function

        Private Shared Function FormatMac(ByVal raw As String) As String
            Dim hex As String = CleanMac(raw)
            If hex.Length <> 12 Then Return NoMac
            Dim parts(5) As String
            For i As Integer = 0 To 5
                parts(i) = hex.Substring(i * 2, 2)
            Next
            Return String.Join("-", parts)
        End Function

        ' The 12 hex digits of a MAC written with or without separators, upper case.
        Friend Shared Function CleanMac(ByVal raw As String) As String
            Dim sb As New Global.System.Text.StringBuilder
            For Each c As Char In UCase(raw)
                If Uri.IsHexDigit(c) Then sb.Append(c)
            Next
            Return sb.ToString()
        End Function
    End Class

    Public Class LanWaker
        ' Where the packet goes: the limited broadcast on the discard port, as Wake-on-LAN does.
        Public Shared BroadcastAddress As String = "255.255.255.255"
        Public Shared Port As Integer = 9

        ' Sends the magic packet (6 x FF, then the MAC 16 times) by UDP broadcast. Returns "Done",
        ' or the reason it could not be sent.
        Public Shared Function SendWOL(ByVal mac As String) As String
            Dim hex As String = clsStuff.CleanMac(mac)
            If hex.Length <> 12 Then Return "Invalid MAC address: " & mac
            Dim macBytes(5) As Byte
            For i As Integer = 0 To 5
                macBytes(i) = Convert.ToByte(hex.Substring(i * 2, 2), 16)
            Next
            Dim packet(6 + 16 * 6 - 1) As Byte
            For i As Integer = 0 To 5
                packet(i) = &HFF
            Next
            For r As Integer = 0 To 15
                Array.Copy(macBytes, 0, packet, 6 + r * 6, 6)
            Next
            Try
                Using udp As New UdpClient()
                    udp.EnableBroadcast = True
                    udp.Send(packet, packet.Length, New IPEndPoint(IPAddress.Parse(BroadcastAddress), Port))
                End Using
                Return "Done"
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function
    End Class

End Namespace

' The same two helpers under the name some files import (frmMain.DesktopShortcuts.vb:
' `Imports clsSelrolioNetworking.clsNetwork`, then bare LanWaker / clsStuff).
Namespace clsSelrolioNetworking.clsNetwork

    Public Class clsStuff
        Inherits Global.clsNetwork.clsStuff
    End Class

    Public Class LanWaker
        Inherits Global.clsNetwork.LanWaker
    End Class

End Namespace
