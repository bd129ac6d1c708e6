' Reads and writes per-group settings and per-computer rows in a Jet database through one
' OleDbConnection, which the constructor builds from PS.databasepath and which methods open on
' demand. Each group is one tblGroups row whose columns are its settings. GetSetting reads a
' column, and SetSetting updates it after making sure the row exists through GroupExists and
' AddGroup. The properties wrap these two, naming a column and supplying a default for an empty
' value. Computers are tblComputers rows keyed by GroupName and HostName. Some lookups and the
' filter readers use per-group XML files under GetClientsPath() instead, chosen by AccessDb.
Imports System.Data.OleDb
Imports System.IO

Namespace VNCScanSettings
Public Class clsGroupSettings
    Private _settings As clsXML.Settings
    Private MyComputer As String
    Private FileName As String
    Private FileExists As Boolean
    Private WithEvents LockTimer As System.Timers.Timer
    ''' <summary>
    ''' The one connection that every database method shares. It stays open between calls except
    ''' where AddGroup or Dispose close it or GetComputersList cycles it, so each method checks
    ''' State before use.
    ''' </summary>
    Private oAccessConn As OleDbConnection
    Private conn As String
    ''' <summary>
    ''' Cache for SetSetting, paired with ExistsGroup. It starts False, so the first SetSetting call
    ''' of an instance always asks GroupExists.
    ''' </summary>
    Private Exists As Boolean
    Private ExistsGroup As String
    Private MyDs As DataSet
    Private _LastSort As String
    ''' <summary>
    ''' One tblComputers row as GetComputersList builds it. Text columns are copied through
    ''' ToString, so a null column becomes an empty string, and Online is parsed with CBool. Fields
    ''' whose column is not read there keep their default.
    ''' </summary>
    Structure Entry
        Public ComputerName As String
        Public HostName As String
        Public IPAddress As String
        Public LastUser As String
        Public Comment As String
        Public User As String
        Public Location As String
        Public PurchaseDate As String
        Public Icon As String
        Public FoundVNC As String
        Public HasRDP As String
        Public LastDeployedProfile As String
        Public VNCVersion As String
        Public Online As Boolean
        Public LastAccess As String
        Public LastPolled As String
        Public LastUp As String
    End Structure
    ''' <summary>
    ''' One hit from SearchForComputers: ScanName carries the row's GroupName and Comment its
    ''' Comments column. Address is not filled there.
    ''' </summary>
    Structure lComputers
        Public HostName As String
        Public IPAddress As String
        Public ScanName As String
        Public Address As String
        Public Comment As String
    End Structure

    Public Function GetHostNameFromIP(ByVal IPAdd As String, ByVal GroupName As String) As String
        Dim strHostName As String
        If AccessDb Then
            ' OleDb binds the ? placeholders by position, not by name, so the two AddWithValue
            ' calls must stay in the order GroupName then IPAddress. A null argument is bound as
            ' an empty string, which matches only rows holding an empty value, not null ones.
            Dim ocommand As New System.Data.OleDb.OleDbCommand("SELECT HostName FROM tblComputers WHERE GroupName = ? AND IPAddress = ?", oAccessConn)
            ocommand.Parameters.AddWithValue("?", If(GroupName, ""))
            ocommand.Parameters.AddWithValue("?", If(IPAdd, ""))
            With oAccessConn
                ' The connection is opened only if it is not already open. It is left open after
                ' the reader closes, so the next call reuses it.
                If .State <> ConnectionState.Open Then .Open()
            End With
            Dim dataReader As OleDbDataReader = ocommand.ExecuteReader()
            ' Only the first row is read, so when several hosts in the group share the address,
            ' the one the database returns first wins. GetHostNamesFromIP returns them all.
            If dataReader.HasRows Then
                dataReader.Read()
                strHostName = dataReader("HostName").ToString
            End If
            dataReader.Close()
        Else
            Try

                ' For group "Office" this opens GetClientsPath() & "\Office.xml". Any exception in
                ' this block is swallowed, and the result then stays Nothing.
                Dim tmpSet As New clsXML.Settings("Settings", GetClientsPath() & "\" & GroupName & ".xml")
                Dim ComputerNames As String() = tmpSet.GetSectionNames
                For i = 0 To UBound(ComputerNames)
                    If tmpSet.GetSettingStr(ComputerNames(i), "IPAddress", "") = IPAdd Then
                        strHostName = ComputerNames(i)
                        Return strHostName
                    End If
                Next
            Catch ex As Exception

            End Try
        End If
        Return strHostName
    End Function
    ''' <summary>
    ''' Same lookup as GetHostNameFromIP, but it collects every matching host in the group, in
    ''' reader order or XML section order. An empty list means no match or a failed read.
    ''' </summary>
    Public Function GetHostNamesFromIP(ByVal IPAdd As String, ByVal GroupName As String) As ArrayList
        Dim HostNames As New ArrayList
        If AccessDb Then
            Dim ocommand As New System.Data.OleDb.OleDbCommand("SELECT HostName FROM tblComputers WHERE GroupName = ? AND IPAddress = ?", oAccessConn)
            ocommand.Parameters.AddWithValue("?", If(GroupName, ""))
            ocommand.Parameters.AddWithValue("?", If(IPAdd, ""))
            With oAccessConn
                If .State <> ConnectionState.Open Then .Open()
            End With
            Dim dataReader As OleDbDataReader = ocommand.ExecuteReader()
            If dataReader.HasRows Then
                ' A failure while reading rows is swallowed, so the list keeps the names read
                ' before it.
                Try
                    While dataReader.Read()
                        HostNames.Add(dataReader("HostName").ToString)
                    End While
                Catch ex As Exception

                End Try

            End If
            dataReader.Close()
        Else
            Try
                ' Same file and matching rule as GetHostNameFromIP. Each matching section is added
                ' instead of returning at the first, and an exception keeps whatever was added up
                ' to that point.
                Dim tmpSet As New clsXML.Settings("Settings", GetClientsPath() & "\" & GroupName & ".xml")
                Dim ComputerNames As String() = tmpSet.GetSectionNames
                For i = 0 To UBound(ComputerNames)
                    If tmpSet.GetSettingStr(ComputerNames(i), "IPAddress", "") = IPAdd Then
                        HostNames.Add(ComputerNames(i))
                    End If
                Next
            Catch ex As Exception

            End Try
        End If
        Return HostNames
    End Function
    ''' <summary>
    ''' Finds the host with the given Mac in a group; no match yields Nothing. The database branch
    ''' reads every matching row and keeps the last HostName, while the XML branch stops at the
    ''' first section whose Mac value matches.
    ''' </summary>
    Public Function GetHostNameFromMac(ByVal MacAddress As String, ByVal GroupName As String) As String
        Dim strHostName As String
        If AccessDb Then
            Dim ocommand As New System.Data.OleDb.OleDbCommand("SELECT HostName FROM tblComputers WHERE GroupName = ? AND Mac = ?", oAccessConn)
            ocommand.Parameters.AddWithValue("?", If(GroupName, ""))
            ocommand.Parameters.AddWithValue("?", If(MacAddress, ""))
            With oAccessConn
                If .State <> ConnectionState.Open Then .Open()
            End With
            Dim dataReader As OleDbDataReader = ocommand.ExecuteReader()
            If dataReader.HasRows Then
                While dataReader.Read()
                    ' Each row overwrites strHostName, so with two matching rows returned as A
                    ' then B the result is B.
                    strHostName = dataReader("HostName")
                End While

            End If
            dataReader.Close()
        Else
            Try
                Dim tmpset As New clsXML.Settings("Settings", GetClientsPath() & "\" & GroupName & ".xml")
                Dim ComputerNames As String() = tmpset.GetSectionNames
                For i = 0 To UBound(ComputerNames)
                    If tmpset.GetSettingStr(ComputerNames(i), "Mac", "") = MacAddress Then
                        strHostName = ComputerNames(i)
                        Exit For
                    End If
                Next
            Catch ex As Exception

            End Try
        End If
        Return strHostName
    End Function
    ''' <summary>
    ''' Searches all groups, not one, for rows whose HostName, IPAddress or Comments contain Text.
    ''' It uses the database whatever AccessDb holds.
    ''' </summary>
    Public Function SearchForComputers(ByVal Text As String) As List(Of lComputers)
        Dim Computers As New List(Of lComputers)
        Dim ocommand As New System.Data.OleDb.OleDbCommand("SELECT * FROM tblComputers WHERE HostName LIKE ? OR IPAddress LIKE ? OR Comments LIKE ?", oAccessConn)
        ' The same pattern is bound three times because each ? is positional. Text "10.1" becomes
        ' "%10.1%" and matches anywhere in a column, and % or _ inside Text act as wildcards too.
        ' An empty or null Text gives "%%", which matches any row where one of the three columns
        ' is not null.
        ocommand.Parameters.AddWithValue("?", "%" & Text & "%")
        ocommand.Parameters.AddWithValue("?", "%" & Text & "%")
        ocommand.Parameters.AddWithValue("?", "%" & Text & "%")
        With oAccessConn
            If .State <> ConnectionState.Open Then .Open()
        End With
        Dim dataReader As OleDbDataReader = ocommand.ExecuteReader()
        ' Computer is a structure reused across rows, and Add stores a copy of it. All four filled
        ' fields are overwritten on each row, so no value carries over from one entry to the next.
        Dim Computer As New lComputers
        If dataReader.HasRows Then
            While dataReader.Read()
                Computer.HostName = dataReader("HostName").ToString
                Computer.IPAddress = dataReader("IPAddress").ToString
                Computer.ScanName = dataReader("GroupName").ToString
                Computer.Comment = dataReader("Comments").ToString
                Computers.Add(Computer)
            End While
        End If
        dataReader.Close()

        Return Computers
    End Function
    ''' <summary>
    ''' Returns the HostName values of a group's tblComputers rows as raw column objects, so a null
    ''' HostName is added as DBNull rather than a string. An OleDbException ends the read quietly
    ''' and returns the names gathered so far; other exceptions reach the caller.
    ''' </summary>
    Public Function GetComputerNames(ByVal GroupName As String) As ArrayList
        Dim vC As New ArrayList
        Try
            Dim ocommand As New System.Data.OleDb.OleDbCommand("SELECT HostName FROM tblComputers WHERE GroupName = ?", oAccessConn)
            ocommand.Parameters.AddWithValue("?", If(GroupName, ""))
            With oAccessConn
                If .State <> ConnectionState.Open Then .Open()
            End With
            Dim dataReader As OleDbDataReader = ocommand.ExecuteReader()
            If dataReader.HasRows Then
                While dataReader.Read()
                    vC.Add(dataReader("HostName"))
                End While
            End If
            dataReader.Close()
        Catch ex As OleDbException
        End Try
        Return vC
    End Function
    ''' <summary>
    ''' Same query and result as GetComputerNames, except that an OleDbException's text is passed to
    ''' DW. RenameGroup and DeleteAllComputers use this one.
    ''' </summary>
    Public Function GetComputerNames_AL(ByVal GroupName As String) As ArrayList
        Dim vC As New ArrayList
        Try
            Dim ocommand As New System.Data.OleDb.OleDbCommand("SELECT HostName FROM tblComputers WHERE GroupName = ?", oAccessConn)
            ocommand.Parameters.AddWithValue("?", If(GroupName, ""))
            With oAccessConn
                If .State <> ConnectionState.Open Then .Open()
            End With
            Dim dataReader As OleDbDataReader = ocommand.ExecuteReader()
            If dataReader.HasRows Then
                While dataReader.Read()
                    vC.Add(dataReader("HostName"))
                End While
            End If
            dataReader.Close()
        Catch ex As OleDbException
            DW(ex.ToString)
        End Try
        Return vC
    End Function
    ''' <summary>
    ''' Only prepares the connection; nothing is opened until a method needs it. FileExists records
    ''' whether the database file is present, but the connection object is built either way.
    ''' </summary>
    Public Sub New()
        FileExists = File.Exists(PS.databasepath)
        FileName = PS.databasepath
        conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FileName & ";Persist Security Info=False"
        oAccessConn = New OleDbConnection(conn)
    End Sub
    ''' <summary>
    ''' Reads one column of the group's tblGroups row and returns it as text. The result is "" when
    ''' the group has no row, the column is null, or anything fails, so a caller cannot tell a
    ''' missing group from an unset value. The property getters rely on this by mapping "" to their
    ''' defaults.
    ''' </summary>
    Public Function GetSetting(ByVal Setting As String, ByVal GroupName As String) As String
        Dim S As String = ""
        If Setting = "NoBackgroundScan" Then DW("TesT")
        Try
            ' Setting is spliced into the SQL text as the column name, so it must name an existing
            ' tblGroups column; only GroupName is bound as a parameter. An unknown column makes
            ' ExecuteReader throw, which ends with "" being returned.
            Dim ocommand As New System.Data.OleDb.OleDbCommand("SELECT " & Setting & " FROM tblGroups WHERE GroupName = ?", oAccessConn)
            ocommand.Parameters.AddWithValue("?", If(GroupName, ""))
            Try
                With oAccessConn
                    Try
                        If .State <> ConnectionState.Open Then .Open()
                    Catch ex As OleDbException
                        DW("Error in opening Database: " & ex.ToString)
                    End Try
                    Try
                        If .State = ConnectionState.Connecting Then
                            ' While the connection reports Connecting, the window message loop is
                            ' pumped, so this call blocks but the UI keeps processing messages.
                            While .State = ConnectionState.Connecting
                                Application.DoEvents()
                            End While
                        End If
                    Catch ex As OleDbException
                        DW("Error in opening Database: " & ex.ToString)
                    End Try
                End With
            Catch ex As OleDbException
                DW(ex.ToString)
            End Try
            Dim dataReader As OleDbDataReader
            Try
                dataReader = ocommand.ExecuteReader()
                ' Only the first row is used. The implicit conversion to String turns a Yes/No
                ' value into "True" or "False" and a number 5 into "5". That text is what the
                ' Boolean and numeric getters then parse.
                If dataReader.Read() Then
                    Try
                        If IsDBNull(dataReader(0)) Then
                            S = ""
                        Else
                            S = dataReader(0)
                        End If
                    Catch ex As OleDbException
                        DW(ex.ToString)
                    End Try
                End If
            Catch ex As OleDbException
                DW(ex.ToString)
            End Try
            ' When ExecuteReader threw, dataReader is still Nothing and Close raises a
            ' NullReferenceException. That is not an OleDbException, so the outer Catch takes it
            ' and S is returned as it stood.
            Try
                dataReader.Close()
            Catch ex As OleDbException

            End Try
        Catch ex As Exception

        End Try
        Return S
    End Function
    ''' <summary>
    ''' Writes one setting into the group's tblGroups row, adding the row first when needed. Nothing
    ''' happens when GroupName or Setting is empty. An empty value is stored as Null, which
    ''' GetSetting reads back as "", so clearing a setting restores the getter's default. With
    ''' DataType "Integer" the value is bound as Val(value), so "12abc" becomes 12 and "abc" becomes
    ''' 0; any other DataType binds the text.
    ''' </summary>
    Public Sub SetSetting(ByVal Setting As String, ByVal value As String, ByVal GroupName As String, Optional ByVal DataType As String = "String")
        Try
            If GroupName <> "" And Setting <> "" Then
                DW("Attempting to set " & Setting & " for " & GroupName & " to " & value)
                ' Exists holds for the group named in ExistsGroup. A call for that group goes
                ' straight to the UPDATE; a call for any other group checks for it and adds it.
                If Exists = False Or ExistsGroup <> GroupName Then
                    ' AddGroup stores MakeNice(GroupName), while GroupExists and the UPDATE use
                    ' the name as given. Exists therefore turns True here only when the two names
                    ' agree; otherwise the next call checks again.
                    If GroupExists(GroupName) = False Then
                        AddGroup(GroupName)
                    End If
                    Exists = GroupExists(GroupName)
                    ExistsGroup = GroupName
                End If
                ' The column name is bracketed in the SQL text. OleDb binds parameters by position
                ' rather than by the @ name, so Sparam must be added before the GroupName
                ' parameter to line up with the two placeholders.
                Dim Sql As String = "UPDATE tblGroups SET [" & Setting & "] = @" & Setting & " WHERE GroupName = ?"
                Dim ocommand As New OleDbCommand(Sql, oAccessConn)
                Dim Sparam As New OleDbParameter
                Sparam.ParameterName = "@" & Setting
                Sparam.IsNullable = True
                If value = "" Then
                    Sparam.Value = DBNull.Value
                Else
                    If DataType = "Integer" Then
                        Sparam.Value = Val(value.ToString)
                    Else
                        Sparam.Value = value
                    End If

                End If
                Sparam.SourceColumnNullMapping = True
                ocommand.Parameters.Add(Sparam)
                ocommand.Parameters.AddWithValue("?", GroupName)
                With oAccessConn
                    ' Only a Closed connection is opened here. AddGroup closes the connection when
                    ' it runs, so right after a group is added this reopens it.
                    If .State = ConnectionState.Closed Then .Open()
                End With
                Try
                    ' An UPDATE that matches no row raises no error, so a missing group row means
                    ' nothing is written and nothing is reported.
                    ocommand.ExecuteNonQuery()
                Catch ex As OleDbException
                    DW(ex.ToString)
                End Try
            End If
        Catch ex As OleDbException
            DW("Error setting group setting: " & Setting & vbCrLf & ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Default indexed property that maps the numFreefield1 column to a flag. A stored "1" reads
    ''' True and "0" reads False; "" or any non-numeric text makes CInt throw, which is caught and
    ''' reads False. The getter queries the column twice, once for CInt and once for the comparison,
    ''' where "1" is compared with 1 numerically. The setter stores 1 or 0, passed to SetSetting as
    ''' the text "1" or "0".
    ''' </summary>
    Default Public Property SyncAD(ByVal groupname As String) As Boolean
        Get
            Dim TF As Boolean = False
            Try
                Dim x As Integer = CInt(GetSetting("numFreefield1", groupname))
                If GetSetting("numFreefield1", groupname) = 1 Then TF = True
            Catch ex As Exception

            End Try
            Return TF
        End Get
        Set(ByVal value As Boolean)
            Select Case value
                Case True
                    SetSetting("numFreefield1", 1, groupname)
                Case False
                    SetSetting("numFreefield1", 0, groupname)
            End Select
        End Set
    End Property
    ''' <summary>
    ''' The group's computers come from Active Directory: the SyncAD flag.
    ''' </summary>
    Public ReadOnly Property UseAD(ByVal GroupName As String) As Boolean
        Get
            Return SyncAD(GroupName)
        End Get
    End Property
    ''' <summary>
    ''' Another read of the SyncAD flag, numFreefield1 equal to 1. It has no setter, so writes go
    ''' through SyncAD.
    ''' </summary>
    Public ReadOnly Property IsADEnabled(ByVal GroupName As String) As Boolean
        Get
            Return SyncAD(GroupName)
        End Get
    End Property
    ''' <summary>
    ''' Copy each computer's AD description into its comments during the background scan.
    ''' </summary>
    Public Property SyncADDesc(ByVal GroupName As String) As Boolean
        Get
            Dim S As Boolean
            Try
                ' CBool accepts the "True" or "False" that the setter writes. A "" from an unset
                ' column or a missing group throws, is caught, and leaves False.
                S = CBool(GetSetting("SyncADDesc", GroupName))
            Catch ex As Exception

            End Try
            Return S
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("SyncADDesc", Value.ToString, GroupName)
        End Set
    End Property
    ''' <summary>
    ''' Stored in strFreefield2, the same column that IsActiveDirectory reads as strFreeField2,
    ''' since Jet matches column names without regard to case. This getter returns "" as it is,
    ''' where IsActiveDirectory turns it into "False".
    ''' </summary>
    Public Property SyncADPath(ByVal groupname As String) As String
        Get
            Return GetSetting("strFreefield2", groupname)
        End Get
        Set(ByVal value As String)
            SetSetting("strFreefield2", value, groupname)
        End Set
    End Property
    Public Property DefaultDomainName(ByVal groupname As String) As String
        Get
            Return GetSetting("DefaultDomainName", groupname)
        End Get
        Set(ByVal value As String)
            SetSetting("DefaultDomainName", value, groupname)
        End Set
    End Property
    ''' <summary>
    ''' GroupName is untyped here, so it is an Object and is converted to String when passed on. A
    ''' non-string argument such as 5 addresses group "5".
    ''' </summary>
    Public Property LastSort(ByVal GroupName) As String
        Get
            Return GetSetting("LastSort", GroupName)
        End Get
        Set(ByVal value As String)
            SetSetting("LastSort", value, GroupName)
        End Set
    End Property
    Public Property Scale(ByVal GroupName As String) As String
        Get
            Return GetSetting("Scale", GroupName)
        End Get
        Set(ByVal Value As String)
            SetSetting("Scale", Value, GroupName)
        End Set
    End Property
    ''' <summary>
    ''' StartIP and EndIP are returned exactly as stored. Nothing here checks their format or that
    ''' StartIP comes before EndIP.
    ''' </summary>
    Public Property StartIP(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("StartIP", GroupName)
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("StartIP", Value, GroupName)
        End Set
    End Property
    Public Property CompanyName(ByVal GroupName As String) As String
        Get
            Return GetSetting("CompanyName", GroupName)
        End Get
        Set(ByVal Value As String)
            MakeDBNice(Value)
            SetSetting("CompanyName", Value, GroupName)
        End Set
    End Property
    Public Property ConnectAction(ByVal GroupName As String) As String
        Get
            Return GetSetting("ConnectAction", GroupName)
        End Get
        Set(ByVal Value As String)
            SetSetting("ConnectAction", Value, GroupName)
        End Set
    End Property
    Public Property DeploymentGroup(ByVal GroupName As String) As String
        Get
            Return GetSetting("DeploymentGroup", GroupName)
        End Get
        Set(ByVal Value As String)
            SetSetting("DeploymentGroup", Value, GroupName)
        End Set
    End Property
    Public Property BeforeAction(ByVal GroupName As String) As String
        Get
            Return GetSetting("BeforeAction", GroupName)
        End Get
        Set(ByVal Value As String)
            SetSetting("BeforeAction", Value, GroupName)
        End Set
    End Property
    Public Property RDPPort(ByVal GroupName As String) As String
        Get
            Return GetSetting("RDPPort", GroupName)
        End Get
        Set(ByVal Value As String)
            SetSetting("RDPPort", Value, GroupName)
        End Set
    End Property
    Public Property AfterAction(ByVal GroupName As String) As String
        Get
            Return GetSetting("AfterAction", GroupName)
        End Get
        Set(ByVal Value As String)
            SetSetting("AfterAction", Value, GroupName)
        End Set
    End Property
    Public Property Prefix(ByVal GroupName As String) As String
        Get
            Return GetSetting("Prefix", GroupName)
        End Get
        Set(ByVal Value As String)
            SetSetting("Prefix", Value, GroupName)
        End Set
    End Property
    Public Property EndIP(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("EndIP", GroupName)
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("EndIP", Value, GroupName)
        End Set
    End Property
    ''' <summary>
    ''' An unset or empty port reads as "5900". A stored value is returned unchecked, so "abc" comes
    ''' back as "abc".
    ''' </summary>
    Public Property PortNum(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("PortNum", GroupName)
            If S = "" Then S = "5900"
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("PortNum", Value, GroupName)
        End Set
    End Property
    ''' <summary>
    ''' The stored text goes through Val into an Integer. "250" gives 250, while "", "abc" or "0"
    ''' give 0 or less and fall back to 1000. Val("2.7") is 2.7, which the Integer assignment rounds
    ''' to 3. The Integer is returned as its decimal text.
    ''' </summary>
    Public Property TimeOut(ByVal GroupName As String) As String
        Get
            Dim S As Integer = Val(GetSetting("TimeOut", GroupName))
            If S < 1 Then S = "1000"
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("TimeOut", Value, GroupName)
        End Set
    End Property
    ''' <summary>
    ''' Like the other String flag getters in this class, an empty value reads as "False". Any other
    ''' text is returned as stored, so callers parse "True" or "False" themselves.
    ''' </summary>
    Public Property ResolveMac(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("ResolveMac", GroupName)
            If S = "" Then S = "False"
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("ResolveMac", Value, GroupName)
        End Set
    End Property

    ''' <summary>
    ''' Renames a group in steps whose order matters. The computer list must be read while the rows
    ''' still carry OldGroup; then NewGroup is assigned to SGC.GroupName for each computer, and only
    ''' then is the tblGroups row renamed. SetSetting writes NewGroup into the row's own GroupName
    ''' column, adding an OldGroup row first if none exists. DeleteGroup then removes any row still
    ''' named OldGroup and, with False, leaves tblComputers alone.
    ''' </summary>
    Public Sub RenameGroup(ByVal OldGroup As String, ByVal NewGroup As String)
        Dim ComputerNames As New ArrayList
        Dim SGC As New ClientSettings()
        ComputerNames = GetComputerNames_AL(OldGroup)
        For Each computername As String In ComputerNames
            SGC.GroupName(computername, OldGroup) = NewGroup
        Next
        Application.DoEvents()
        SetSetting("GroupName", NewGroup, OldGroup)
        DeleteGroup(OldGroup, False)
    End Sub
    ''' <summary>
    ''' SetSetting receives the Boolean as "True" or "False" through implicit conversion, which
    ''' CBool in the getter reads back. "" or other text reads False.
    ''' </summary>
    Public Property NoBackgroundScan(ByVal GroupName As String) As Boolean
        Get
            Dim S As Boolean
            Try
                S = CBool(GetSetting("NoBackgroundScan", GroupName))
            Catch ex As Exception

            End Try
            Return S
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("NoBackgroundScan", Value, GroupName)
        End Set
    End Property
    Public Property bgscanning(ByVal GroupName As String) As Boolean
        Get
            Dim S As Boolean
            Try
                S = CBool(GetSetting("BGScanning", GroupName))
            Catch ex As Exception

            End Try
            Return S
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("BGScanning", Value, GroupName)
        End Set
    End Property
    Public Property UseDSM(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("UseDSM", GroupName)
            If S = "" Then S = "False"
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("UseDSM", Value, GroupName)
        End Set
    End Property
    Public Property UseIP(ByVal GroupName As String) As Boolean
        Get
            Dim S As Boolean
            Try
                S = CBool(GetSetting("UseIP", GroupName))
            Catch ex As Exception

            End Try
            Return S
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("UseIP", Value.ToString, GroupName)
        End Set
    End Property
    Public Property SendWOL(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("SendWOL", GroupName)
            If S = "" Then S = "False"
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("SendWOL", Value, GroupName)
        End Set
    End Property
    Public Property WindowsUserName(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("WindowsUserName", GroupName)
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("WindowsUserName", Value, GroupName)
        End Set
    End Property
    Public Property WindowsPassword(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("WindowsPassword", GroupName)
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("WindowsPassword", Value, GroupName)
        End Set
    End Property
    Public Property UseWindowsLogon(ByVal GroupName As String) As Boolean
        Get
            Dim S As Boolean
            Try
                S = CBool(GetSetting("UseWindowsLogon", GroupName))
            Catch ex As Exception

            End Try
            Return S
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("UseWindowsLogon", Value, GroupName)
        End Set
    End Property
    Public Property msLoginName(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("msLoginName", GroupName)
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("msLoginName", Value, GroupName)
        End Set
    End Property
    Public Property msLoginPassword(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("msLoginPassword", GroupName)
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("msLoginPassword", Value, GroupName)
        End Set
    End Property
    Public Property UseTSLogin(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("UseTSLogin", GroupName)
            If S = "" Then S = "False"
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("UseTSLogin", Value, GroupName)
        End Set
    End Property
    Public Property PingEverything(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("PingEverything", GroupName)
            If S = "" Then S = "False"
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("PingEverything", Value, GroupName)
        End Set
    End Property
    Public Property DontResolveDNS(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("DontResolveDNS", GroupName)
            If S = "" Then S = "False"
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("DontResolveDNS", Value, GroupName)
        End Set
    End Property
    Public Property bgVNC(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("bgVNC", GroupName)
            If S = "" Then S = "False"
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("bgVNC", Value, GroupName)
        End Set
    End Property
    Public Property bgRDP(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("bgRDP", GroupName)
            If S = "" Then S = "False"
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("bgRDP", Value, GroupName)
        End Set
    End Property
    ''' <summary>
    ''' Unlike the other background flags, an unset bgPing reads as "True", and it stays "True"
    ''' until another value is stored.
    ''' </summary>
    Public Property bgPing(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("bgPing", GroupName)
            If S = "" Then S = "True"
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("bgPing", Value, GroupName)
        End Set
    End Property
    Public Property EmailOnUp(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("EmailOnUp", GroupName)
            If S = "" Then S = "False"
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("EmailOnUp", Value, GroupName)
        End Set
    End Property
    Public Property EmailOnDown(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("EmailOnDown", GroupName)
            If S = "" Then S = "False"
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("EmailOnDown", Value, GroupName)
        End Set
    End Property
    Public Property RunCommandOnDown(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("RunCommandOnDown", GroupName)
            If S = "" Then S = "False"
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("RunCommandOnDown", Value, GroupName)
        End Set
    End Property
    Public Property CommandToRun(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("CommandToRun", GroupName)
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("CommandToRun", Value, GroupName)
        End Set
    End Property
    Public Property ConnectOnUp(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("ConnectOnUp", GroupName)
            If S = "" Then S = "False"
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("ConnectOnUp", Value, GroupName)
        End Set
    End Property
    Public Property PopupOnDown(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("PopupOnDown", GroupName)
            If S = "" Then S = "False"
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("PopupOnDown", Value, GroupName)
        End Set
    End Property
    Public Property RunScriptOnUp(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("RunScriptOnUp", GroupName)
            If S = "" Then S = "False"
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("RunScriptOnUp", Value, GroupName)
        End Set
    End Property
    Public Property ScriptToRun(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("ScriptToRun", GroupName)
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("ScriptToRun", Value, GroupName)
        End Set
    End Property
    ''' <summary>
    ''' Val never throws on text, but assigning a result too large for Integer does. "1e20"
    ''' overflows, the Catch swallows it and the count reads 0, as "" or "abc" also do.
    ''' </summary>
    Public Property IPCount(ByVal GroupName As String) As Integer
        Get
            Dim J As String = GetSetting("IPCount", GroupName)
            Dim I As Integer
            Try
                I = Val(J)
            Catch ex As Exception

            End Try
            Return I
        End Get
        Set(ByVal Value As Integer)
            SetSetting("IPCount", Value, GroupName)
        End Set
    End Property
    ''' <summary>
    ''' "0", "" or "-2" read as "1" because their Val is below 1, while "4" stays "4". The fallback
    ''' assigns the Integer 1, which is returned as the text "1".
    ''' </summary>
    Public Property Threads(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("Threads", GroupName)
            If Val(S) < 1 Then S = 1
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("Threads", Value, GroupName)
        End Set
    End Property
    Public Property CheckConnection(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("CheckConnection", GroupName)
            If S = "" Then S = "False"
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("CheckConnection", Value, GroupName)
        End Set
    End Property
    Public Property Password(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("Password", GroupName)
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("Password", Value, GroupName)
        End Set
    End Property
    Public Property PasswordEnc(ByVal GroupName As String) As String
        Get
            Return GetSetting("PasswordEnc", GroupName)
        End Get
        Set(ByVal Value As String)
            SetSetting("PasswordEnc", Value, GroupName)
        End Set
    End Property
    Public Property Ranking(ByVal GroupName As String) As String
        Get
            Return GetSetting("Ranking", GroupName)
        End Get
        Set(ByVal Value As String)
            SetSetting("Ranking", Value, GroupName)
        End Set
    End Property
    Public Property ProxyHost(ByVal GroupName As String) As String
        Get
            Return GetSetting("ProxyHost", GroupName)
        End Get
        Set(ByVal Value As String)
            SetSetting("ProxyHost", Value, GroupName)
        End Set
    End Property
    Public Property ProxyPort(ByVal GroupName As String) As String
        Get
            Return GetSetting("ProxyPort", GroupName)
        End Get
        Set(ByVal Value As String)
            SetSetting("ProxyPort", Value, GroupName)
        End Set
    End Property
    Public Property Tag(ByVal GroupName As String) As String
        Get
            Return GetSetting("Tag", GroupName)
        End Get
        Set(ByVal Value As String)
            SetSetting("Tag", Value, GroupName)
        End Set
    End Property
    Public Property ViewerPath(ByVal GroupName As String) As String
        Get
            Return GetSetting("ViewerPath", GroupName)
        End Get
        Set(ByVal Value As String)
            SetSetting("ViewerPath", Value, GroupName)
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes strFreeField2, the column SyncADPath also uses, so a value written through
    ''' either property is what the other returns. Here an empty value reads as "False".
    ''' </summary>
    Public Property IsActiveDirectory(ByVal Groupname As String) As String
        Get
            Dim S As String = GetSetting("strFreeField2", Groupname)
            If S = "" Then S = "False"

            Return S
        End Get
        Set(ByVal value As String)
            SetSetting("strFreeField2", value, Groupname)
        End Set
    End Property
    ''' <summary>
    ''' Backed by strFreeField1 with no default, so an unset value reads as "".
    ''' </summary>
    Public Property IsDomain(ByVal Groupname As String) As String
        Get
            Return GetSetting("strFreeField1", Groupname)
        End Get
        Set(ByVal value As String)
            SetSetting("strFreeField1", value, Groupname)
        End Set
    End Property
    Public Property Switches(ByVal GroupName As String) As String
        Get
            Return GetSetting("switches", GroupName)
        End Get
        Set(ByVal Value As String)
            SetSetting("switches", Value, GroupName)
        End Set
    End Property
    ''' <summary>
    ''' The setter passes DataType "Integer", the only property in this class that does, so
    ''' SetSetting binds a number rather than text. The getter reads it back through Val, so ""
    ''' gives 0.
    ''' </summary>
    Public Property SortRank(ByVal GroupName As String) As Integer
        Get
            Return Val(GetSetting("SortRank", GroupName))
        End Get
        Set(ByVal Value As Integer)
            SetSetting("SortRank", Value, GroupName, "Integer")
        End Set
    End Property
    Public Property FindUser(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("FindUser", GroupName)
            If S = "" Then S = "False"
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("FindUser", Value, GroupName)
        End Set
    End Property
    Public Property AddLogEntry(ByVal GroupName As String) As String
        Get
            Dim S As String = GetSetting("AddLogEntry", GroupName)
            If S = "" Then S = "False"
            Return S
        End Get
        Set(ByVal Value As String)
            SetSetting("AddLogEntry", Value, GroupName)
        End Set
    End Property
    ''' <summary>
    ''' Deletes a group's computers one DELETE per host, using the list from GetComputerNames_AL.
    ''' Empty names are skipped, and a failure for one host goes to DW without stopping the rest.
    ''' </summary>
    Public Sub DeleteAllComputers(ByVal GroupName As String)
        Dim ComputerNames As New ArrayList
        ComputerNames = GetComputerNames_AL(GroupName)
        For Each ComputerName As String In ComputerNames
            If ComputerName <> "" Then
                DeleteComputer(GroupName, ComputerName)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Removes every tblComputers row with this GroupName and HostName, so duplicate rows for a
    ''' host in the group go together. "DELETE *" is the Jet form of the statement. The two ? are
    ''' bound by position, group first.
    ''' </summary>
    Public Sub DeleteComputer(ByVal GroupName As String, ByVal HostName As String)

        Dim Sql As String = "DELETE * FROM tblComputers WHERE GroupName = ? AND HostName = ?"
        Dim ocommand As New System.Data.OleDb.OleDbCommand(Sql, oAccessConn)
        ocommand.Parameters.AddWithValue("?", If(GroupName, ""))
        ocommand.Parameters.AddWithValue("?", If(HostName, ""))
        Try
            If oAccessConn.State <> ConnectionState.Open Then oAccessConn.Open()
            ocommand.ExecuteNonQuery()
        Catch ex As System.Data.OleDb.OleDbException
            DW("Error Deleting: " & ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' For each name in ComputerName, assigns dst to gComputer.GroupName(name, src). An empty array
    ''' does nothing.
    ''' </summary>
    Public Sub CopyComputerTo(ByVal ComputerName As String(), ByVal src As String, ByVal dst As String, ByVal Move As Boolean)
        If ComputerName.GetLength(0) > 0 Then
            Dim s As Integer
            For s = 0 To UBound(ComputerName)

                Dim gSettingsClient As New ClientSettings
                gComputer.GroupName(ComputerName(s), src) = dst
            Next
        End If
    End Sub
    ''' <summary>
    ''' Inserts a tblGroups row holding MakeNice(Group) and leaves every other column at its
    ''' default; an empty name is ignored. Open, insert and close errors each go to DW separately,
    ''' so a failed open still attempts the insert. The connection is closed at the end, and later
    ''' methods reopen it on demand.
    ''' </summary>
    Public Sub AddGroup(ByVal [Group] As String)
        If Group <> "" Then

            [Group] = MakeNice([Group])
            Dim Sql As String = "INSERT INTO tblGroups (GroupName) VALUES(?)"
            Dim ocommand As New OleDbCommand(Sql, oAccessConn)
            ocommand.Parameters.AddWithValue("?", If([Group], ""))
            Try
                If oAccessConn.State <> ConnectionState.Open Then oAccessConn.Open()
            Catch ex As System.Data.OleDb.OleDbException
                DW(ex.ToString)
            End Try
            Try
                ocommand.ExecuteNonQuery()
            Catch ex As System.Data.OleDb.OleDbException
                DW(ex.ToString)
            End Try
            Try
                oAccessConn.Close()
            Catch ex As System.Data.OleDb.OleDbException
                DW(ex.ToString)
            End Try

        End If
    End Sub
    ''' <summary>
    ''' True when at least one tblGroups row has exactly this GroupName; a null Group is matched as
    ''' "". The connection is opened only when Closed and is left open afterwards. SetSetting calls
    ''' this before and after AddGroup to decide whether its UPDATE has a row to hit.
    ''' </summary>
    Public Function GroupExists(ByVal Group As String) As Boolean
        Dim TF As Boolean = False
        Dim ocommand As New System.Data.OleDb.OleDbCommand("SELECT GroupName FROM tblGroups WHERE GroupName = ?", oAccessConn)
        ocommand.Parameters.AddWithValue("?", If(Group, ""))
        Try
            If oAccessConn.State = ConnectionState.Closed Then
                Dim start As Date = Now()
                While oAccessConn.State = ConnectionState.Connecting
                    Application.DoEvents()
                    If start.AddSeconds(10) = Now Then
                        MsgBox("TimeOut while accessing the database.  Please notify support@helpdesk.example for help.  Error: -32011", MsgBoxStyle.Critical)
                        Return True
                    End If
                End While

                oAccessConn.Open()
            End If
        Catch ex As System.Data.OleDb.OleDbException
            DW(ex.ToString)
        End Try
        Dim dataReader As OleDbDataReader
        ' Only HasRows is checked; the rows themselves are never read.
        dataReader = ocommand.ExecuteReader()
        If dataReader.HasRows Then
            TF = True
        End If
        Try
            dataReader.Close()
        Catch ex As Exception
            DW(ex.ToString)
        End Try

        Return TF

    End Function
    ''' <summary>
    ''' Deletes the group's tblGroups row and, with DelComputers, also every tblComputers row of the
    ''' group. Errors in either statement are swallowed without any report.
    ''' </summary>
    Public Sub DeleteGroup(ByVal [Group] As String, ByVal DelComputers As Boolean)

        Dim Sql As String = "DELETE * FROM tblGroups WHERE GroupName = ?"
        Dim ocommand As New System.Data.OleDb.OleDbCommand(Sql, oAccessConn)
        ocommand.Parameters.AddWithValue("?", If([Group], ""))
        Try
            ' If opening or deleting fails here, the computer delete below still runs when
            ' DelComputers is set.
            If oAccessConn.State <> ConnectionState.Open Then oAccessConn.Open()
            ocommand.ExecuteNonQuery()
        Catch ex As System.Data.OleDb.OleDbException

        End Try
        If DelComputers Then
            ' The command is reused with new text. Its one bound parameter still holds the group
            ' name, which fills the single ? of the second DELETE.
            Sql = "DELETE * FROM tblComputers WHERE GroupName = ?"
            ocommand.CommandText = Sql
            Try
                ocommand.ExecuteNonQuery()
                ocommand.Dispose()
            Catch ex As System.Data.OleDb.OleDbException
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Reads the WordFilter entries of GroupName &amp; "wf.xml" under GetClientsPath() and joins
    ''' the first column of each row with commas. It runs only when AccessDb is True; otherwise the
    ''' function ends without a Return and yields Nothing. When GetSettingAll gives no array, UBound
    ''' throws and the result is "".
    ''' </summary>
    Public Function strReadFilter(ByVal GroupName As String) As String
        If AccessDb Then
            Dim FilterSettings As clsXML.Settings
            FilterSettings = New clsXML.Settings("Settings", GetClientsPath() & "\" & GroupName & "wf.xml")
            Dim Filters As String(,) = FilterSettings.GetSettingAll("WordFilter")
            Dim togs() As String
            Try
                ReDim togs(UBound(Filters, 1))
            Catch ex As Exception
                Return ""
            End Try
            Try
                For a As Integer = 0 To UBound(Filters, 1)
                    ' An empty entry leaves Nothing in togs, which Join renders as empty text, so
                    ' empty rows still add a comma.
                    If Filters(a, 0) <> "" Then
                        togs(a) = Filters(a, 0)
                    End If
                Next
            Catch ex As Exception

            End Try
            Dim s As String
            Try
                s = Join(togs, ",")
                ' Two empty rows join to "," and become "". Otherwise one trailing comma is cut:
                ' rows "a","","b","" give "a,,b," and then "a,,b", while "a","","" gives "a,," and
                ' then "a,".
                If s = "," Then s = ""
                If Right(s, 1) = "," Then s = Left(s, Len(s) - 1)
            Catch ex As Exception

            End Try
            Return s
        End If
    End Function
    ''' <summary>
    ''' Same join as strReadFilter over the Excludes entries of the same wf.xml file. It runs only
    ''' when AccessDb is False, and with AccessDb True it yields Nothing.
    ''' </summary>
    Public Function strReadExceptions(ByVal GroupName As String) As String
        If Not AccessDb Then
            Dim FilterSettings As clsXML.Settings
            FilterSettings = New clsXML.Settings("Settings", GetClientsPath() & "\" & GroupName & "wf.xml")
            Dim Filters As String(,) = FilterSettings.GetSettingAll("Excludes")
            Dim togs() As String
            Try
                ReDim togs(UBound(Filters, 1))
            Catch ex As Exception
                Return ""
            End Try
            Try
                For a As Integer = 0 To UBound(Filters, 1)
                    If Filters(a, 0) <> "" Then
                        togs(a) = Filters(a, 0)
                    End If
                Next
            Catch ex As Exception

            End Try
            Dim s As String
            Try
                s = Join(togs, ",")
                If s = "," Then s = ""
                If Right(s, 1) = "," Then s = Left(s, Len(s) - 1)
            Catch ex As Exception

            End Try
            Return s
        End If
    End Function
    Public Property TS_Override(ByVal GroupName As String) As Boolean
        Get
            Dim S As Boolean
            Try
                S = CBool(GetSetting("TS_Override", GroupName))
            Catch ex As Exception

            End Try
            Return S
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("TS_Override", Value, GroupName)
        End Set
    End Property
    ''' <summary>
    ''' An unset value reads as "4". A stored value is not range-checked.
    ''' </summary>
    Public Property RDP_Resolution(ByVal GroupName As String) As String
        Get
            Dim I As String = ""
            Try
                I = GetSetting("RDP_Resolution", GroupName)

            Catch ex As Exception

            End Try
            If I = "" Then I = "4"
            Return I
        End Get
        Set(ByVal Value As String)
            SetSetting("RDP_Resolution", Value, GroupName)
        End Set
    End Property
    Public Property RDP_FullScreen(ByVal GroupName As String) As String
        Get
            Dim I As String
            Try
                I = GetSetting("RDP_FullScreen", GroupName)
            Catch ex As Exception

            End Try
            If I = "" Then I = "False"
            Return I
        End Get
        Set(ByVal Value As String)
            SetSetting("RDP_FullScreen", Value, GroupName)
        End Set
    End Property
    Public Property RDP_CompressData(ByVal GroupName As String) As String
        Get
            Dim I As String = GetSetting("RDP_CompressData", GroupName)
            If I = "" Then I = "False"
            Return I
        End Get
        Set(ByVal Value As String)
            SetSetting("RDP_CompressData", Value, GroupName)
        End Set
    End Property
    Public Property RDP_CacheBitmaps(ByVal GroupName As String) As String
        Get
            Dim I As String = GetSetting("RDP_CacheBitmaps", GroupName)
            If I = "" Then I = "False"
            Return I
        End Get
        Set(ByVal Value As String)
            SetSetting("RDP_CacheBitmaps", Value, GroupName)
        End Set
    End Property
    ''' <summary>
    ''' Any stored value whose Val is below 16 reads as "16". So "8" and "" give "16", while "24"
    ''' and "32" are returned as they are.
    ''' </summary>
    Public Property RDP_Colors(ByVal GroupName As String) As String
        Get
            Dim I As String = GetSetting("RDP_Colors", GroupName)
            If Val(I) < 16 Then I = "16"
            Return I
        End Get
        Set(ByVal Value As String)
            SetSetting("RDP_Colors", Value, GroupName)
        End Set
    End Property
    Public Property RDP_Login(ByVal GroupName As String) As String
        Get
            Dim I As String = GetSetting("RDP_Login", GroupName)
            Return I
        End Get
        Set(ByVal Value As String)
            SetSetting("RDP_Login", Value, GroupName)
        End Set
    End Property
    Public Property RDP_Password(ByVal GroupName As String) As String
        Get
            Dim I As String = GetSetting("RDP_Password", GroupName)
            Return I
        End Get
        Set(ByVal Value As String)
            SetSetting("RDP_Password", Value, GroupName)
        End Set
    End Property
    Public Property RDP_RedirectPorts(ByVal GroupName As String) As String
        Get
            Dim I As String = GetSetting("RDP_RedirectPorts", GroupName)
            If I = "" Then I = "False"
            Return I
        End Get
        Set(ByVal Value As String)
            SetSetting("RDP_RedirectPorts", Value, GroupName)
        End Set
    End Property
    Public Property RDP_RedirectPrinters(ByVal GroupName As String) As String
        Get
            Dim I As String = GetSetting("RDP_RedirectPrinters", GroupName)
            If I = "" Then I = "False"
            Return I
        End Get
        Set(ByVal Value As String)
            SetSetting("RDP_RedirectPrinters", Value, GroupName)
        End Set
    End Property
    Public Property RDP_RedirectDrives(ByVal GroupName As String) As String
        Get
            Dim I As String = GetSetting("RDP_RedirectDrives", GroupName)
            If I = "" Then I = "False"
            Return I
        End Get
        Set(ByVal Value As String)
            SetSetting("RDP_RedirectDrives", Value, GroupName)
        End Set
    End Property
    Public Property RDP_SmootheScroll(ByVal GroupName As String) As String
        Get
            Dim I As String = GetSetting("RDP_SmootheScroll", GroupName)
            If I = "" Then I = "False"
            Return I
        End Get
        Set(ByVal Value As String)
            SetSetting("RDP_SmootheScroll", Value, GroupName)
        End Set
    End Property

    ''' <summary>
    ''' The stored text is converted to Boolean on return. "True" and "False" convert directly, and
    ''' "" becomes "False" first. The setter's Boolean is stored as "True" or "False".
    ''' </summary>
    Public Property RDP_NLA(ByVal GroupName As String) As Boolean
        Get
            Dim I As String = GetSetting("RDP_NLA", GroupName)
            If I = "" Then I = "False"
            Return I
        End Get
        Set(ByVal value As Boolean)
            SetSetting("RDP_NLA", value, GroupName)
        End Set
    End Property
    Public Property RDP_Reconnect(ByVal GroupName As String) As String
        Get
            Dim I As String = GetSetting("RDP_Reconnect", GroupName)
            If I = "" Then I = "False"
            Return I
        End Get
        Set(ByVal Value As String)
            SetSetting("RDP_Reconnect", Value, GroupName)
        End Set
    End Property
    Public Property RDP_Console(ByVal GroupName As String) As String
        Get
            Dim I As String = GetSetting("RDP_Console", GroupName)
            If I = "" Then I = "False"
            Return I
        End Get
        Set(ByVal Value As String)
            SetSetting("RDP_Console", Value, GroupName)
        End Set
    End Property
    ''' <summary>
    ''' No default is applied, so an unset value reads as "".
    ''' </summary>
    Public Property RDP_MaxAttempts(ByVal GroupName As String) As String
        Get
            Dim I As String = GetSetting("RDP_MaxAttempts", GroupName)

            Return I
        End Get
        Set(ByVal Value As String)
            SetSetting("RDP_MaxAttempts", Value, GroupName)
        End Set
    End Property

    Public Sub Dispose()
        ' The connection that the methods leave open is closed here, as ClientSettings.dispose does.
        Try
            oAccessConn.Close()
            oAccessConn.Dispose()
        Catch ex As Exception
        End Try
        Me.Finalize()
    End Sub
    ''' <summary>
    ''' Returns every tblComputers row of one group as Entry values, optionally sorted. OrderBy is a
    ''' column index read with Val: "3" sorts by HasRDP and "10" by VNCVersion, while non-numeric
    ''' text such as "abc" gives 0 and sorts by HostName. With OrderBy empty, rows come in whatever
    ''' order the database returns them.
    ''' </summary>
    Public Function GetComputersList(ByVal GroupName As String, Optional ByVal OrderBy As String = "") As List(Of Entry)
        Dim l As New List(Of Entry)
        Dim Sql As String
        If OrderBy = "" Then
            Sql = "SELECT * FROM tblComputers WHERE GroupName = ?"
        Else
            Dim i As Integer = Val(OrderBy)
            Dim ord As String
            Select Case i
                Case 0
                    ord = "[HostName]"
                Case 1
                    ord = "[IPAddress]"
                Case 2
                    ord = "[FoundVNC]"
                Case 3
                    ord = "[HasRDP]"
                Case 4
                    ord = "[Online]"
                Case 5
                    ord = "[LastUser]"
                Case 6
                    ord = "[Comment]"
                Case 7
                    ord = "[LastPolled]"
                Case 8
                    ord = "[LastAccess]"
                Case 9
                    ord = "[LastUp]"
                Case 10
                    ord = "[VNCVersion]"
            End Select
            Sql = "SELECT * FROM tblComputers WHERE GroupName = ? ORDER BY " & ord
        End If
        Dim ocommand As New System.Data.OleDb.OleDbCommand(Sql, oAccessConn)
        ocommand.Parameters.AddWithValue("?", If(GroupName, ""))
        ' The shared connection is closed and reopened on each call, with errors ignored. If the
        ' reopen fails, ExecuteReader throws to the caller on the closed connection.
        With oAccessConn
            Try
                .Close()
            Catch ex As Exception

            End Try
            Try
                .Open()
            Catch ex As Exception

            End Try
        End With
        Dim dataReader As OleDbDataReader
        dataReader = ocommand.ExecuteReader()
        Dim ComputerNames As New ArrayList
        If dataReader.HasRows Then
            Dim ComputerName(dataReader.RecordsAffected) As String
            Dim c As Integer = 0
            While dataReader.Read()
                Dim n As New Entry
                ' HostName fills ComputerName. Every other column is read in its own Try, so a
                ' column missing from the table or an unconvertible value leaves only that field
                ' at its default, and the row is still added.
                n.ComputerName = dataReader("HostName").ToString
                n.ComputerName = dataReader("HostName").ToString
                Try
                    n.Comment = dataReader("Comment").ToString
                Catch ex As Exception

                End Try
                Try
                    n.FoundVNC = dataReader("FoundVNC").ToString
                Catch ex As Exception

                End Try
                Try
                    n.HasRDP = dataReader("HasRDP").ToString
                Catch ex As Exception

                End Try
                Try
                    n.Icon = dataReader("Icon").ToString
                Catch ex As Exception

                End Try
                Try
                    n.IPAddress = dataReader("IPAddress").ToString
                Catch ex As Exception

                End Try
                Try
                    n.LastAccess = dataReader("LastAccess").ToString
                Catch ex As Exception

                End Try
                Try
                    n.LastPolled = dataReader("LastPolled").ToString
                Catch ex As Exception

                End Try
                Try
                    n.LastUp = dataReader("LastUp").ToString
                Catch ex As Exception

                End Try
                Try
                    n.LastUser = dataReader("LastUser").ToString
                Catch ex As Exception

                End Try
                Try
                    n.Location = dataReader("Location").ToString
                Catch ex As Exception

                End Try
                Try
                    ' A null Online column gives "", which CBool rejects, so Online stays False
                    ' for that entry.
                    n.Online = CBool(dataReader("Online").ToString)
                Catch ex As Exception

                End Try
                Try
                    n.PurchaseDate = dataReader("PurchaseDate").ToString
                Catch ex As Exception

                End Try
                Try
                    n.User = dataReader("User").ToString
                Catch ex As Exception

                End Try
                Try
                    n.VNCVersion = dataReader("VNCVersion").ToString
                Catch ex As Exception

                End Try
                l.Add(n)
                Try
                    c += 1
                Catch ex As Exception

                End Try
            End While
        End If
        dataReader.Close()
        Return l
    End Function

End Class
End Namespace
