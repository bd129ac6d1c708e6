Namespace vncscan.IPCalculator
''' <summary>
''' Enumerates addresses between two dotted addresses through IPRangeCollection, which raises one
''' FoundHost event per address.
''' </summary>
Public Class IPCalc
    Private WithEvents MyRange As New IPRangeCollection


    Private Found As Integer
    Private IPs() As String
    Private StopAt As Integer
    Private Counting As Boolean
    Public Structure IPAdd
        Public IP1 As Integer
        Public IP2 As Integer
        Public IP3 As Integer
        Public IP4 As Integer
    End Structure


    Public Function GetIPs(ByVal IPStart As String, ByVal IPEnd As String, ByVal Num As Integer) As String()
        ReDim IPs(Num - 1)
        Counting = True
        CountRange(IPStart, IPEnd)
        If Num = 1 Then
            IPs(0) = IPStart
            GetIPs = IPs
            Exit Function
        Else
            While IPs(Num - 1) = ""
                Application.DoEvents()
            End While

        End If
        GetIPs = IPs

    End Function

    ''' <summary>
    ''' Returns how many addresses were found. An unparsable endpoint is left unset and its
    ''' exception is swallowed.
    ''' </summary>
    Public Function CountRange(ByVal IPStart As String, ByVal IPEnd As String) As Object
        Dim iStart As IPAdd
        Dim iEnd As IPAdd

        Try
            Dim parts() As String = Split(IPStart, ".")
            iStart.IP1 = parts(0)
            iStart.IP2 = parts(1)
            iStart.IP3 = parts(2)
            iStart.IP4 = parts(3)
            ' The last octet is capped at 254, so the range never includes .255.
            If iStart.IP4 > 254 Then iStart.IP4 = 254

            MyRange.tStart = iStart
        Catch ex As Exception

        End Try
        Try
            Dim parts() As String = Split(IPEnd, ".")
            iEnd.IP1 = parts(0)
            iEnd.IP2 = parts(1)
            iEnd.IP3 = parts(2)
            iEnd.IP4 = parts(3)
            If iEnd.IP4 > 254 Then iEnd.IP4 = 254
            MyRange.tEnd = iEnd
        Catch ex As Exception

        End Try

        MyRange.MoveNext()
        ' Blocks while pumping UI messages until the collection reports its end.
        While MyRange.AtEnd = False
            Application.DoEvents()

        End While

        Return Found

    End Function

    ''' <summary>
    ''' Each found host requests the next one, so this handler drives the enumeration; the loop in
    ''' CountRange only waits.
    ''' </summary>
    Private Sub GotIP(ByVal IP As String) Handles MyRange.FoundHost
        Found += 1
        If Counting = True Then If Found >= StopAt Then IPs(Found - 1) = IP

        Try
            MyRange.MoveNext()
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub


End Class
End Namespace
