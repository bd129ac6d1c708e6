''' <summary>
''' A networking class for any networking class methods.
''' </summary>
Public Class clsEnumDomains

#Region "Declarations"

    ''' <summary>
    ''' Enumeration is opened with WNetOpenEnum, read with WNetEnumResource and ended with
    ''' WNetCloseEnum on the same handle; Refresh calls them in that order.
    ''' </summary>
    Private Declare Function WNetOpenEnum Lib "mpr.dll" Alias _
                "WNetOpenEnumA" (ByVal dwScope As Integer, _
                ByVal dwType As Integer, _
                ByVal dwUsage As Integer, _
                ByVal lpNetResource As IntPtr, _
                ByRef lppEnumHwnd As IntPtr) As Integer
    Private Declare Function WNetEnumResource Lib "mpr.dll" Alias _
                "WNetEnumResourceA" (ByVal pEnumHwnd As IntPtr, _
                ByRef lpcCount As Integer, _
                ByRef lpBuffer As NETRESOURCE, _
                ByRef lpBufferSize As Integer) As Integer
    Private Declare Function WNetCloseEnum Lib "mpr.dll" _
                (ByVal p_lngEnumHwnd As IntPtr) As Integer
    ''' <summary>
    ''' StrLenA and StrCopyA are used together by PointerToAsciiStr to read a null-terminated ANSI
    ''' string from a native pointer.
    ''' </summary>
    Private Declare Function StrLenA Lib "kernel32" Alias "lstrlenA" _
                (ByVal Ptr As Long) As Long
    Private Declare Function StrCopyA Lib "kernel32" Alias "lstrcpyA" _
                (ByVal RetVal As String, _
                ByVal Ptr As Long) As Long

    Private Const RESOURCE_GLOBALNET As Long = &H2 ' Enumerate
    'resources
    ' on the network

    Private Const RESOURCETYPE_ANY As Long = &H0 ' Enumerate all
    'resources

    Private Const RESOURCEUSAGE_ALL As Long = &H0 ' Enumerate all
    'resources

    Private Const RESOURCE_ENUM_ALL As Long = &HFFFF&
    Private Const NO_ERROR As Long = 0
    ''' <summary>
    ''' Refresh sizes its result array from this value, giving indexes 0 to 256.
    ''' </summary>
    Private Const MAX_RESOURCES As Long = &H100&

    ''' <summary>
    ''' Field order mirrors the native NETRESOURCE record; the four IntPtr fields point at ANSI
    ''' strings, of which Refresh reads only pRemoteName.
    ''' </summary>
    Private Structure NETRESOURCE
        Dim dwScope As Integer
        Dim dwType As Integer
        Dim dwDisplayType As Integer
        Dim dwUsage As Integer
        Dim pLocalName As IntPtr
        Dim pRemoteName As IntPtr
        Dim pComment As IntPtr
        Dim pProvider As IntPtr
    End Structure
    ''' <summary>
    ''' Holds the names found by the last Refresh; it is a 1-based Collection, so GetItem accepts 1
    ''' through GetCount.
    ''' </summary>
    Private cDomains As New Collection

#End Region

#Region "Public Methods"

    Public Function GetCount() As Long
        GetCount = cDomains.Count
    End Function

    Public Function GetItem(ByVal Index As Long) As String
        ' Index 0 or anything above the count raises error 7771; with three names stored, only 1,
        ' 2 and 3 are accepted.
        If (Index < 1 Or Index > cDomains.Count) Then
            Err.Raise(7771, , "The index is not within " & _
               "valid range!")
            GetItem = ""
            Exit Function
        End If

        GetItem = cDomains.Item(Index)
    End Function

    Public Sub Refresh()
        Dim lpNetResources(0 To MAX_RESOURCES) As NETRESOURCE
        Dim lpcCount As Integer
        Dim lpBufferSize As Integer
        Dim lngEnumHwnd As IntPtr
        Dim lngRes As Long

        With (Me)
            ' Removing item 1 until the collection is empty clears the results of an earlier call,
            ' so each Refresh replaces rather than appends.
            While (cDomains.Count > 0)
                cDomains.Remove(1)
            End While

            ' A zero pointer for lpNetResource starts the enumeration at the top of the global
            ' network, so the names collected are its top-level entries.
            lngRes = WNetOpenEnum(RESOURCE_GLOBALNET, RESOURCETYPE_ANY, _
                                  RESOURCEUSAGE_ALL, IntPtr.Zero, _
                                  lngEnumHwnd)

            If (lngRes = NO_ERROR) Then
                ' Asking for 65535 entries lets the call return as many as fit in the buffer; on
                ' return lpcCount holds how many were actually written.
                lpcCount = RESOURCE_ENUM_ALL
                ' UBound is 256, so the size passed is 256 times the structure size, one element
                ' less than the 257 the array holds.
                lpBufferSize = UBound(lpNetResources) * _
                    System.Runtime.InteropServices.Marshal.SizeOf(lpNetResources(0))
                lngRes = WNetEnumResource(lngEnumHwnd, lpcCount, _
                                          lpNetResources(0), lpBufferSize)
            End If

            ' Names are read only when both the open and the enumerate calls succeeded and at
            ' least one entry came back; otherwise the collection stays empty.
            If (lngRes = NO_ERROR And lpcCount > 0) Then
                ' Display the netresource names
                Dim i As Long
                For i = 0 To lpcCount - 1
                    cDomains.Add(PointerToAsciiStr _
                        (lpNetResources(i).pRemoteName.ToInt64()))
                Next
            End If

            ' The handle is closed whenever the open produced one, even if enumeration then
            ' failed.
            If (lngEnumHwnd <> IntPtr.Zero) Then
                lngRes = WNetCloseEnum(lngEnumHwnd)
            End If
        End With
    End Sub

#End Region

#Region "Private methods & Functions"

    ''' <summary>
    ''' Returns an empty string when the pointer is not positive or points at an empty string; On
    ''' Error Resume Next makes errors in the API calls pass silently instead of being raised.
    ''' </summary>
    Private Function PointerToAsciiStr(ByVal lPtrToString As Long) As String
        On Error Resume Next
        Dim sTemp As String
        Dim lResultLen As Long
        Dim lPos As Long

        lResultLen = StrLenA(lPtrToString)
        If ((lPtrToString > 0) And (lResultLen > 0)) Then
            'allocate a string of the appropriate length
            sTemp = Space(lResultLen + 1)

            'now retrieve the string
            lResultLen = StrCopyA(sTemp, lPtrToString)

            ' Copying a 9-character name into the 10-character buffer leaves a null at position
            ' 10, so Left keeps the first 9 characters; without a null the whole buffer is
            ' returned.
            lPos = InStr(1, sTemp, vbNullChar, vbBinaryCompare)
            If (lPos > 0) Then
                PointerToAsciiStr = Left$(sTemp, lPos - 1)
            Else
                PointerToAsciiStr = sTemp
            End If
        Else
            PointerToAsciiStr = ""
        End If

    End Function

#End Region

End Class
