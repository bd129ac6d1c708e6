Imports System.Runtime.InteropServices 'DllImport, Marshal members, CharSet, and StructLayout
''' <summary>
''' Wraps the netapi32 NetServerEnum call. Each shared function passes a server-type filter and an
''' optional domain, walks the returned array of level-101 records, copies each record into managed
''' values, then releases the native buffer.
''' </summary>
Public Class MasterBrowseList

#Region "a) API specific Constants (MSDN doc)"
    ''' <summary>
    ''' Passed as the buffer limit so that NetServerEnum allocates one buffer for every entry in a
    ''' single call; the functions read records only when the result equals NERR_SUCCESS.
    ''' </summary>
    Const MAX_PREFERRED_LENGTH As Integer = -1
    Const NERR_SUCCESS As Long = 0
    Const ERROR_MORE_DATA As Long = 234

    ''' <summary>
    ''' Bit flags for the server-type filter and for the Type field of each record. They combine
    ''' with Or, as GetMasterBrowseList does with the first two.
    ''' </summary>
    Const SV_TYPE_WORKSTATION As Long = 1
    Const SV_TYPE_SERVER As Long = 2
    Const SV_TYPE_SQLSERVER As Long = 4
    Const SV_TYPE_DOMAIN_CTRL As Long = 8
    Const SV_TYPE_DOMAIN_BAKCTRL As Long = 16
    Const SV_TYPE_TIME_SOURCE As Long = 32
    Const SV_TYPE_AFP As Long = 64
    Const SV_TYPE_NOVELL As Long = 128
    Const SV_TYPE_DOMAIN_MEMBER As Long = 256
    Const SV_TYPE_PRINTQ_SERVER As Long = 512
    Const SV_TYPE_DIALIN_SERVER As Long = 1024
    Const SV_TYPE_XENIX_SERVER As Long = 2048
    ''' <summary>
    ''' Shares the value 2048 with the Xenix flag, so both names test the same bit.
    ''' </summary>
    Const SV_TYPE_SERVER_UNIX As Long = 2048
    Const SV_TYPE_NT As Long = 4096
    Const SV_TYPE_WFW As Long = 8192
    Const SV_TYPE_SERVER_MFPN As Long = 16384
    Const SV_TYPE_SERVER_NT As Long = 32768
    Const SV_TYPE_POTENTIAL_BROWSER As Long = 65536
    Const SV_TYPE_BACKUP_BROWSER As Long = 131072
    Const SV_TYPE_MASTER_BROWSER As Long = 262144
    Const SV_TYPE_DOMAIN_MASTER As Long = 524288
    Const SV_TYPE_SERVER_OSF As Long = 1048576
    Const SV_TYPE_SERVER_VMS As Long = 2097152
    Const SV_TYPE_WINDOWS As Long = 4194304
    Const SV_TYPE_DFS As Long = 8388608
    Const SV_TYPE_CLUSTER_NT As Long = 16777216
    Const SV_TYPE_TERMINALSERVER As Long = 33554432
    Const SV_TYPE_DCE As Long = 268435456
    Const SV_TYPE_ALTERNATE_XPORT As Long = 536870912
    Const SV_TYPE_LOCAL_LIST_ONLY As Long = 1073741824
    ''' <summary>
    ''' The literal is the negative Integer with only the top bit set and widens to a negative Long.
    ''' GetDomains passes it as the filter to list domains instead of machines.
    ''' </summary>
    Const SV_TYPE_DOMAIN_ENUM As Long = &H80000000
    Const SV_TYPE_ALL As Long = &HFFFFFFFF
    Const MAJOR_VERSION_MASK As Long = &HF&

#End Region

#Region "b) API specific Type structures (MSDN doc)"
    ''' <summary>
    ''' Mirrors the native record field by field in sequential order. Name and Comment stay as raw
    ''' pointers into the native buffer, so they must be copied to strings before that buffer is
    ''' freed.
    ''' </summary>
    Private Structure SERVER_INFO_101 ' used with NetServerEnum (with Level 101)
        Dim PlatformID As Integer
        Dim Name As IntPtr
        Dim VersionMajor As Integer
        Dim VersionMinor As Integer
        Dim Type As Integer
        Dim Comment As IntPtr
    End Structure

#End Region

#Region "c) API Function Declarations (MSDN doc)"
    ' A pointer to a buffer that receives the buffer 
    ' return NERR_SUCCESS = 0 if successful. 
    <DllImport("netapi32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function NetApiBufferFree(ByVal bufptr As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' The first argument is the server name, and zero queries the local computer. BufPtr receives
    ''' an API-allocated buffer that NetApiBufferFree must release, and EntriesRead gives how many
    ''' records it holds.
    ''' </summary>
    <DllImport("netapi32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function NetServerEnum( _
     ByVal nullptr As Integer, _
     ByVal Level As Integer, _
     ByRef BufPtr As IntPtr, _
     ByVal BufMaxLen As Integer, _
     ByRef EntriesRead As Integer, _
     ByRef TotalEntries As Integer, _
     ByVal ServerType As Integer, _
     ByVal Domain As IntPtr, _
     ByVal ResumeHandle As Integer) As Integer
    End Function
#End Region


    ' Retrieves a list of servers visible in the Master Browse List 
    ' (shown in the Computers Nearby dialog box of file dialogs)
    Public Shared Function GetMasterBrowseList() As MACHINE()
        ' Passing Nothing makes the overload below send a null domain, so the API uses the
        ' computer's primary domain.
        Return GetMasterBrowseList(Nothing)
    End Function

    ' Retrieves a list of servers visible in the specified Domain
    Public Shared Function GetMasterBrowseList(ByVal Domain As String) As MACHINE()
        ' pServer receives the native buffer from NetServerEnum and is released in the Finally
        ' block whatever happens while reading.
        Dim pServer As IntPtr
        Dim MasterBrowseList As New ArrayList
        Dim server As SERVER_INFO_101
        ' Size of one marshalled record, used as the stride between records. With a 24-byte
        ' record, record i = 2 starts 48 bytes into the buffer.
        Dim elemSize As Integer = Marshal.SizeOf(server)
        Dim inum As Integer, itot As Integer
        Dim rv As Integer
        ' The filter 1 Or 2 gives 3, so a machine with either the workstation bit or the server
        ' bit set is listed.
        Dim type As Integer = SV_TYPE_WORKSTATION Or SV_TYPE_SERVER

        Dim pDomain As IntPtr
        ' An empty or missing domain becomes a null pointer. Otherwise the name is copied to
        ' unmanaged memory as a null-terminated wide string.
        If Domain Is Nothing Or Domain = "" Then
            pDomain = New IntPtr(0)
        Else
            pDomain = Marshal.StringToBSTR(Domain & ControlChars.NullChar)
        End If

        rv = NetServerEnum(Nothing, _
         101, pServer, MAX_PREFERRED_LENGTH, inum, itot, _
         type, pDomain, Nothing)
        ' The domain string is not needed after the call, so it is released before any record is
        ' read.
        Marshal.FreeBSTR(pDomain)

        Try
            ' On any other result, nothing is read and an empty array is returned.
            If rv = NERR_SUCCESS Then
                Dim i As Integer = 0
                While i < inum
                    ' Reads record i by offsetting the buffer address by i record sizes and
                    ' copying that memory into a structure.
                    server = CType(Marshal.PtrToStructure(New IntPtr(pServer.ToInt32 + (elemSize * i)), GetType(SERVER_INFO_101)), SERVER_INFO_101)
                    Dim machineInfo As New MACHINE
                    ' The strings are copied here because their pointers point into the buffer
                    ' freed below.
                    machineInfo.Name = Marshal.PtrToStringUni(server.Name)
                    machineInfo.Comment = Marshal.PtrToStringUni(server.Comment)
                    ' The casts keep numbers that the enums do not name as plain values.
                    machineInfo.Platform = CType(server.PlatformID, MACHINEPLATFORM)
                    machineInfo.TypeBits = CType(server.Type, MACHINETYPE)
                    ' A raw value of 21 (binary 10101) masks to 5.
                    machineInfo.VersionMajor = CInt(server.VersionMajor And CInt(MAJOR_VERSION_MASK)) ' The major version number is obtained by masking the return value 
                    machineInfo.VersionMinor = server.VersionMinor
                    MasterBrowseList.Add(machineInfo)
                    i += 1
                End While
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' Runs whether reading succeeds or throws, so each call frees its native buffer once.
            NetApiBufferFree(pServer)
        End Try

        ' Produces a MACHINE array in the order the API returned the records; with no entries it
        ' is empty.
        Return MasterBrowseList.ToArray(GetType(MACHINE))
    End Function

    ''' <summary>
    ''' Uses the domain-enumeration filter, so each record names a domain rather than a machine, and
    ''' only its Name field is read.
    ''' </summary>
    Public Shared Function GetDomains(ByVal Domain As String) As String()
        Dim pServer As IntPtr
        Dim server As SERVER_INFO_101
        Dim MasterBrowserList As New ArrayList
        Dim elemSize As Integer = Marshal.SizeOf(server)
        Dim inum As Integer, itot As Integer

        Dim pDomain As IntPtr
        If Domain Is Nothing Or Domain = "" Then
            pDomain = New IntPtr(0)
        Else
            pDomain = Marshal.StringToBSTR(Domain & ControlChars.NullChar)
        End If

        Dim rv As Integer = NetServerEnum(Nothing, _
         101, pServer, MAX_PREFERRED_LENGTH, inum, itot, _
         SV_TYPE_DOMAIN_ENUM, pDomain, Nothing)
        Marshal.FreeBSTR(pDomain)


        ' Sized from EntriesRead before the result is checked: inum 3 gives bounds 0 To 2, and
        ' inum 0 gives 0 To -1, an empty array.
        Dim stringArray(0 To inum - 1) As String

        Try
            If rv = NERR_SUCCESS Then
                Dim i As Integer = 0
                While i < inum
                    server = CType(Marshal.PtrToStructure(New IntPtr(pServer.ToInt32 + (elemSize * i)), GetType(SERVER_INFO_101)), SERVER_INFO_101)
                    ' Slot i takes record i's name, so the array keeps the API's order.
                    stringArray(i) = Marshal.PtrToStringUni(server.Name)

                    i += 1
                End While
            End If

        Catch ex As Exception
            Throw ex
        Finally
            NetApiBufferFree(pServer)
        End Try

        Return stringArray
    End Function

#Region "d) API Type structures (manually defined by user)"
    ''' <summary>
    ''' Managed copy of one record that holds strings instead of native pointers, so it stays valid
    ''' after the buffer is freed.
    ''' </summary>
    Public Structure MACHINE
        Dim Platform As MACHINEPLATFORM
        Dim Name As String
        Dim VersionMajor As Integer
        Dim VersionMinor As Integer
        Dim TypeBits As MACHINETYPE
        Dim Comment As String
    End Structure

    ''' <summary>
    ''' The numbers match the PlatformID values the API reports; any other number still fits in the
    ''' enum without a name.
    ''' </summary>
    Public Enum MACHINEPLATFORM
        DOS = 300
        OS2 = 400
        NT_2K_XP = 500
        OSF = 600
        VMS = 700
    End Enum

    ''' <summary>
    ''' Bits up to TerminalServer equal the SV_TYPE constants, so TypeBits can be tested with And.
    ''' For example, TypeBits And MACHINETYPE.Server is nonzero for a server.
    ''' </summary>
    <Flags()> _
    Public Enum MACHINETYPE
        Workstation = 1
        Server = 2
        SQLServer = 4
        DomainController = 8
        BackupDomainController = 16
        TimeSource = 32
        AppleFileProtocolServer = 64
        NovellServer = 128
        DomainMember = 256
        PrintServer = 512
        DialinServer = 1024
        UnixOrXenix = 2048
        NT_2K_XP = 4096
        WinForWorkgroups = 8192
        ServerFilePrintForNetware = 16384
        ServerNT = 32768
        PotentialBrowser = 65536
        BackupBrowser = 131072
        MasterBrowser = 262144
        DomainMaster = 524288
        ServerOSF = 1048576
        ServerVMS = 2097152
        Windows95OrHigher = 4194304
        DFSRoot = 8388608
        ClusterNode = 16777216
        TerminalServer = 33554432
        ClusterVirtualServer = 67108864
    End Enum
#End Region

End Class
