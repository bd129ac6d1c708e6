' Reads and writes per-computer settings kept as columns of the tblComputers table in an Access
' database, reached through the Jet OLE DB provider, where each row is identified by the pair of
' GroupName and HostName. The constructor builds one connection that every query method shares,
' opening it on demand and leaving it open until dispose closes it. GetSetting and SetSetting do
' the work for most properties, each of which only names a column: getters turn missing rows and
' NULL into empty strings and then into defaults or Boolean values, and setters turn empty strings
' into NULL. SetSetting and both SetSettings overloads call ComputerExists first and insert the
' row when none matches, so a write creates the computer if it is not there.
Imports System.Runtime.CompilerServices
Imports System.Security.Cryptography
Imports System
Imports System.Data
Imports System.Data.OleDb

Namespace VNCScanSettings
''' <summary>
''' Callers address one row with a computer name and a group name, passed as cn and gn to every
''' property; rows are never cached, so each property get or set is its own round trip to the
''' database.
''' </summary>
Public Class ClientSettings
    Private _settings As clsXML.Settings
    Private FileName As String

    ''' <summary>
    ''' Declared WithEvents so the StateChange handler at the end of the class can attach; it stays
    ''' Nothing when the constructor skips building it.
    ''' </summary>
    Private WithEvents oAccessConn As OleDb.OleDbConnection
    ''' <summary>
    ''' Holds the connection string built in the constructor.
    ''' </summary>
    Private conn As String
    ''' <summary>
    ''' Set from ComputerExists at the start of SetSetting and the array SetSettings, and set to
    ''' True after every write by SetSetting and both SetSettings overloads.
    ''' </summary>
    Private Exists As Boolean
    Private XMLPAth As String
    Private Macaddress As String
    Sub New()
        ' The connection is built only when AccessDb is set; every member that touches oAccessConn
        ' depends on this having happened.
        If AccessDb Then
            FileName = PS.databasepath
            ' The data source is the file path taken from PS.databasepath; Persist Security
            ' Info=False keeps security-sensitive parts of the string out of ConnectionString once
            ' the connection is open.
            Dim cs As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FileName & ";Persist Security Info=False"
            conn = cs
            ' The connection is created closed; each query method opens it the first time it needs
            ' it and leaves it open.
            oAccessConn = New OleDbConnection(conn)


        End If
    End Sub

    ''' <summary>
    ''' Closes and releases the shared connection. Any exception is swallowed, including the one
    ''' raised when the constructor never built a connection, so callers can call this
    ''' unconditionally.
    ''' </summary>
    Sub dispose()
        Try
            oAccessConn.Close()
            oAccessConn.Dispose()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Renames one row by setting HostName to ComputerName where the row has GroupName and the old
    ''' name FromComputerName. It does nothing unless AccessDb is set, and it has no Try block, so a
    ''' database error reaches the caller; when no row matches, the update silently changes zero
    ''' rows.
    ''' </summary>
    Public Sub RenameComputerTo(ByVal ComputerName As String, ByVal FromComputerName As String, ByVal GroupName As String)
        If AccessDb Then
            Dim query As String = "UPDATE tblComputers SET HostName = @HostName WHERE GroupName = @GroupName AND HostName = @FromHostName"
            Dim cmd As OleDbCommand = New OleDbCommand(query, oAccessConn)
            ' OleDb binds these parameters by position, not by name, so the three adds must follow
            ' the order of the placeholders in the query: new name, group, old name. Null
            ' arguments are bound as empty strings.
            cmd.Parameters.AddWithValue("@HostName", If(ComputerName, ""))
            cmd.Parameters.AddWithValue("@GroupName", If(GroupName, ""))
            cmd.Parameters.AddWithValue("@FromHostName", If(FromComputerName, ""))
            With oAccessConn
                ' This method opens only a closed connection, while the others open whenever the
                ' state is anything but Open.
                If .State = ConnectionState.Closed Then
                    .Open()
                End If
            End With
            cmd.ExecuteNonQuery()
            ' Only the command is released; the connection stays open for the next call.
            cmd.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Returns the text of column Setting for the row matching the group and host. The column name
    ''' is spliced into the SQL inside brackets because a parameter cannot stand for a column name,
    ''' so callers pass an existing column name. No matching row gives "", a NULL column gives "",
    ''' anything else is converted with CStr.
    ''' </summary>
    Public Function GetSetting(ByVal Setting As String, ByVal ComputerName As String, ByVal GroupName As String) As String
        Dim ret As String = Nothing
        Try
            ' For example, Setting "Icon" yields SELECT [Icon] FROM tblComputers WHERE GroupName =
            ' @GroupName AND HostName = @HostName, with the two values bound below.
            Dim cmd As New OleDbCommand("SELECT [" & Setting & "] FROM tblComputers WHERE GroupName = @GroupName AND HostName = @HostName", oAccessConn)
            ' Bound group first, then host, matching the placeholder order, since OleDb binds by
            ' position.
            cmd.Parameters.AddWithValue("@GroupName", If(GroupName, ""))
            cmd.Parameters.AddWithValue("@HostName", If(ComputerName, ""))

            Try
                With oAccessConn

                    ' An OleDbException while opening is swallowed here, so no separate error
                    ' surfaces from this step.
                    If .State <> ConnectionState.Open Then
                        .Open()
                    End If
                End With
            Catch ex As OleDbException
            End Try
            Dim reader As OleDbDataReader = Nothing
            Try
                reader = cmd.ExecuteReader()
            Catch ex As OleDbException
            End Try
            Try
                ' Only the first matching row is read; if several rows share the group and host,
                ' the others are ignored.
                If reader.HasRows Then
                    reader.Read()
                    If IsDBNull(reader(0)) Then
                        ret = ""
                    Else
                        ret = CStr(reader(0))
                    End If
                Else
                    ret = ""
                End If
            Catch ex As OleDbException
                DW(ex.ToString)
            End Try
            Try
                ' Closing the reader frees the connection for the next command while the
                ' connection itself stays open.
                reader.Close()
            Catch ex As OleDbException
            End Try
        Catch ex As OleDbException
            DW(ex.ToString)
        End Try
        ' ret is still Nothing if no branch above assigned it; VB string comparison treats Nothing
        ' as equal to "", so the callers' checks against "" handle both alike.
        Return ret
    End Function
    ''' <summary>
    ''' Writes a whole ComputerProps record in a single UPDATE, inserting the row first through
    ''' AddNewComputer when ComputerExists finds none. Mac and LastUser appear in the SET list only
    ''' when non-empty, so blank values there keep what is stored, whereas every other blank field
    ''' is written as NULL.
    ''' </summary>
    Sub SetSettings(ByVal comp As ComputerProps, ByVal groupName As String)
        If ComputerExists(comp.HostName, groupName) = False Then
            AddNewComputer(comp.HostName, groupName, comp.IPAddress)
        End If
        Dim _sql As String = "UPDATE tblComputers SET "
        ' With Mac "AA-BB" and LastUser empty, the statement starts UPDATE tblComputers SET [Mac]
        ' = @Mac,[Hostname] = @HostName, and continues through [Comments] = @Comments before the
        ' WHERE clause.
        If comp.Mac <> "" Then
            _sql &= "[Mac] = @" & "Mac" & ","
        End If
        If comp.LastUser <> "" Then
            _sql &= "[LastUser]  = @" & "LastUser" & ","
        End If
        ' HostName and GroupName are set to the same values the WHERE clause matches, so the
        ' update leaves the row's key as it was.
        _sql &= "[Hostname] = @" & "HostName" & "," _
            & "[GroupName] = @" & "GroupName" & "," _
            & "[IPAddress] = @" & "IPAddress" & ", " _
            & "[PortNum] = @" & "PortNum" & ", " _
            & "[FoundVNC] = @" & "FoundVNC" & ", " _
            & "[HasRDP] = @" & "HasRDP" & ", " _
            & "[Online] = @" & "Online" & ", [LastPolled] = @" & "LastPolled" & ", [LastUp] = @" & "LastUp" & ", [Comments] = @" & "Comments"
        ' The WHERE placeholders come last in the text, so their parameters must also be added
        ' last.
        _sql &= " WHERE [GroupName] = @WhereGroupName AND [HostName] = @WhereHostName"


        ' Parameters below are added in exactly the order their placeholders appear in _sql,
        ' including the two optional ones first; adding or removing a column means changing the
        ' SQL text and the parameter list in step.
        Dim cmd As OleDbCommand = New OleDbCommand(_sql, oAccessConn)

        If comp.Mac <> "" Then
            Dim _param As OleDbParameter = New OleDbParameter
            With _param
                .ParameterName = "@" & "Mac"
                .IsNullable = True
                .Value = IIf(comp.Mac = "", DBNull.Value, comp.Mac)
            End With
            cmd.Parameters.Add(_param)
        End If
        If comp.LastUser <> "" Then
            Dim _param As OleDbParameter = New OleDbParameter
            With _param
                .ParameterName = "@" & "LastUser"
                .IsNullable = True
                .Value = IIf(comp.LastUser = "", DBNull.Value, comp.LastUser)
            End With
            cmd.Parameters.Add(_param)
        End If

        ' The host name is bound as given; only the WHERE copy further down replaces Nothing with
        ' "".
        Dim param1 As OleDbParameter = New OleDbParameter With {
            .ParameterName = "@" & "HostName",
            .IsNullable = True,
            .Value = comp.HostName
            }
        cmd.Parameters.Add(param1)

        ' A Nothing group name is bound as an empty string, the same as in the WHERE clause.
        Dim paramGroup As OleDbParameter = New OleDbParameter With {
            .ParameterName = "@" & "GroupName",
            .IsNullable = True,
            .Value = If(groupName, "")
            }
        cmd.Parameters.Add(paramGroup)

        ' An empty string becomes DBNull so the column stores NULL; since VB compares Nothing
        ' equal to "", a Nothing field is stored as NULL too.
        Dim param2 As OleDbParameter = New OleDbParameter With {
            .ParameterName = "@" & "IPAddress",
            .IsNullable = True,
            .Value = IIf(comp.IPAddress = "", DBNull.Value, comp.IPAddress)
            }
        cmd.Parameters.Add(param2)

        Dim param4 As OleDbParameter = New OleDbParameter With {
            .ParameterName = "@" & "PortNum",
            .IsNullable = True,
            .Value = IIf(comp.PortNum = "", DBNull.Value, comp.PortNum)
            }
        cmd.Parameters.Add(param4)

        Dim param5 As OleDbParameter = New OleDbParameter With {
             .ParameterName = "@" & "FoundVNC",
             .IsNullable = True,
             .Value = IIf(comp.FoundVNC = "", DBNull.Value, comp.FoundVNC)
             }
        cmd.Parameters.Add(param5)

        Dim param6 As OleDbParameter = New OleDbParameter With {
            .ParameterName = "@" & "HasDRP",
            .IsNullable = True,
            .Value = IIf(comp.HasRDP = "", DBNull.Value, comp.HasRDP)
            }
        cmd.Parameters.Add(param6)

        Dim param7 As OleDbParameter = New OleDbParameter With {
            .ParameterName = "@" & "Online",
            .IsNullable = True,
            .Value = IIf(comp.Online = "", DBNull.Value, comp.Online)
            }
        cmd.Parameters.Add(param7)

        Dim param8 As OleDbParameter = New OleDbParameter With {
            .ParameterName = "@" & "LastPolled",
            .IsNullable = True,
            .Value = IIf(comp.LastPolled = "", DBNull.Value, comp.LastPolled)
            }
        cmd.Parameters.Add(param8)

        Dim param9 As OleDbParameter = New OleDbParameter With {
            .ParameterName = "@" & "LastUp",
            .IsNullable = True,
            .Value = IIf(comp.LastUp = "", DBNull.Value, comp.LastUp)
            }
        cmd.Parameters.Add(param9)

        Dim param10 As OleDbParameter = New OleDbParameter
        ' Comments pass through MakeNice before binding, and the result is written back to
        ' comp.Comments.
        comp.Comments = MakeNice(comp.Comments)
        With param10
            .ParameterName = "@" & "Comments"
            .IsNullable = True
            .Value = IIf(comp.Comments = "", DBNull.Value, comp.Comments)
        End With
        cmd.Parameters.Add(param10)

        ' Bound last, matching the WHERE clause at the end of _sql.
        cmd.Parameters.AddWithValue("@WhereGroupName", If(groupName, ""))
        cmd.Parameters.AddWithValue("@WhereHostName", If(comp.HostName, ""))

        With oAccessConn
            Try
                If .State <> ConnectionState.Open Then
                    .Open()
                End If
            Catch ex As OleDbException
            End Try
        End With

        Try
            ' A failing update is caught and its text sent both to the debug output and to DW; the
            ' caller is not told, and Exists is still set below.
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        Catch ex As OleDbException
            Debug.WriteLine(ex.ToString)
            DW(ex.ToString)
        End Try
        Exists = True
    End Sub
    ''' <summary>
    ''' Writes any set of columns for one row in a single UPDATE, taking an array whose rows hold a
    ''' column name in position 0 and its value in position 1, and inserting the row first if
    ''' ComputerExists finds none. The update runs only when the first dimension's upper bound is
    ''' above 0, so a one-row array inserts a missing row but updates nothing.
    ''' </summary>
    Sub SetSettings(ByVal _Settings As String(,), ByVal _computerName As String, ByVal _groupName As String)
        Exists = ComputerExists(_computerName, _groupName)
        Dim _sql As String = "UPDATE tblComputers SET "
        If Exists = False Then
            AddNewComputer(_computerName, _groupName)
        End If
        If UBound(_Settings) > 0 Then
            ' Sized to the row count so parameter i lines up with settings row i; rows with an
            ' empty name leave their slot empty.
            Dim oParam(UBound(_Settings)) As OleDbParameter
            Dim cmd As OleDbCommand = New OleDbCommand
            cmd.Connection = oAccessConn
            Try
                ' For rows {"Icon","pc.ico"} and {"Location",""}, the loop builds UPDATE
                ' tblComputers SET  [Icon] = @Icon, [Location] = @Location, and Location is bound
                ' to DBNull because its value is empty.
                For i = 0 To UBound(_Settings)
                    ' Rows whose column name is empty are skipped entirely, adding neither SQL
                    ' text nor a parameter.
                    If _Settings(i, 0) <> "" Then
                        If i > 0 Then
                            _sql &= ", "
                        Else
                            _sql &= " "
                        End If
                        _sql &= "[" & _Settings(i, 0) & "] = @" & _Settings(i, 0)
                        oParam(i) = New OleDbParameter
                        With oParam(i)
                            .ParameterName = "@" & _Settings(i, 0)
                            .IsNullable = True

                            ' An empty value is stored as NULL rather than as an empty string.
                            .Value = IIf(_Settings(i, 1) = "", DBNull.Value, _Settings(i, 1))
                            .SourceColumnNullMapping = True
                        End With
                        cmd.Parameters.Add(oParam(i))
                    End If
                Next
            Catch ex As Exception

            End Try
            ' Appended after the loop, so the two WHERE parameters are added after every SET
            ' parameter, keeping positional binding aligned.
            _sql &= " WHERE GroupName = @WhereGroupName AND HostName = @WhereHostName"
            cmd.Parameters.AddWithValue("@WhereGroupName", If(_groupName, ""))
            cmd.Parameters.AddWithValue("@WhereHostName", If(_computerName, ""))
            cmd.CommandText = _sql
            Try
                With oAccessConn
                    If .State <> ConnectionState.Open Then
                        .Open()
                    End If
                End With
            Catch ex As OleDbException
            End Try

            Try
                cmd.ExecuteNonQuery()
            Catch ex As OleDbException
                DW(ex.ToString)
            End Try

            ' Reached even when the execute failed, since the catch above does not rethrow.
            cmd.Dispose()
        End If
        Exists = True
    End Sub

    ''' <summary>
    ''' Inserts a new row holding only HostName, GroupName and IPAddress, leaving other columns to
    ''' the table's defaults. The name is passed through MakeNice first, and when no address is
    ''' given the cleaned name is stored as the address, so AddNewComputer("PC7", "Lab") stores the
    ''' cleaned "PC7" in both columns. It does not check for an existing row; callers call
    ''' ComputerExists first.
    ''' </summary>
    Sub AddNewComputer(ByVal _ComputerName As String, ByVal _GroupName As String, Optional ByVal ipAddress As String = "", Optional ByVal Desc As String = "")
        _ComputerName = MakeNice(_ComputerName)
        If ipAddress = "" Then
            ipAddress = _ComputerName
        End If
        ' Parameters below are added HostName, GroupName, IPAddress, the same order as the VALUES
        ' list.
        Dim _sql As String = "INSERT INTO tblComputers (HostName,GroupName, IPAddress) VALUES (@HostName,@GroupName,@IPAddress)"
        Dim cmd As OleDbCommand = New OleDbCommand(_sql, oAccessConn)
        Dim param1 As OleDbParameter = New OleDbParameter
        With param1
            .ParameterName = "@" & "HostName"
            .IsNullable = True
            .Value = _ComputerName
            .SourceColumnNullMapping = True
        End With
        cmd.Parameters.Add(param1)
        Dim param2 As OleDbParameter = New OleDbParameter
        With param2
            .ParameterName = "@" & "GroupName"
            .IsNullable = True
            .Value = _GroupName
            .SourceColumnNullMapping = True
        End With
        cmd.Parameters.Add(param2)
        Dim param3 As OleDbParameter = New OleDbParameter
        With param3
            .ParameterName = "@" & "IPAddress"
            .IsNullable = True
            .Value = ipAddress
            .SourceColumnNullMapping = True
        End With
        cmd.Parameters.Add(param3)
        Try
            With oAccessConn
                If .State <> ConnectionState.Open Then
                    .Open()
                End If
            End With
        Catch ex As OleDbException
        End Try

        Try
            ' A failing insert is caught and its text passed to DW, so the caller carries on
            ' without knowing.
            cmd.ExecuteNonQuery()
        Catch ex As OleDbException
            DW(ex.ToString)
        End Try

        cmd.Dispose()
    End Sub
    ''' <summary>
    ''' Writes one column for one row: when ComputerExists finds no row it inserts a new row holding
    ''' the group, host and this one value, otherwise it updates that column. An empty value is
    ''' stored as NULL, and Setting is spliced into the SQL as a column name, so it must name an
    ''' existing column.
    ''' </summary>
    Public Sub SetSetting(ByVal Setting As String, ByVal value As String, ByVal _ComputerName As String, ByVal _GroupName As String, Optional ByVal DataType As String = "String")
        If Setting <> "" Then
            Dim DoUpdate As Boolean = False
            Exists = ComputerExists(_ComputerName, _GroupName)
            If Setting = "HasRDP" And _ComputerName = "HR1" Then
                DW("wtf")
            End If
            Dim _sql As String
            If Not Exists Then
                ' When the setting is HostName itself, the host column is listed once and the new
                ' row's host name comes from value rather than from _ComputerName.
                If Setting = "HostName" Then
                    _sql = "INSERT INTO tblComputers (GroupName,HostName) VALUES (@GroupName,@" & Setting & ")"
                Else
                    ' For Setting "Icon" on a missing row, this builds INSERT INTO tblComputers
                    ' (HostName,GroupName,Icon) VALUES (@HostName,@GroupName,@Icon).
                    _sql = "INSERT INTO tblComputers (HostName,GroupName," & Setting & ") VALUES (@HostName,@GroupName,@" & Setting & ")"
                End If
                DoUpdate = False
            Else
                DoUpdate = True
                If Setting = "Password" Or Setting = "User" Then
                    _sql = "UPDATE tblComputers SET " & "[" & Setting & "] = @" & Setting & " WHERE GroupName = @WhereGroupName AND HostName = @WhereHostName"

                Else
                    _sql = "UPDATE tblComputers SET " & "[" & Setting & "] = @" & Setting & " WHERE GroupName = @WhereGroupName AND HostName = @WhereHostName"
                End If
            End If

            Dim cmd As OleDbCommand = New OleDbCommand(_sql, oAccessConn)

            ' The update branch binds the setting value first and then group and host, following
            ' the placeholder order of the UPDATE text.
            If DoUpdate Then
                Dim _param As OleDbParameter = New OleDbParameter
                With _param
                    .ParameterName = "@" & Setting
                    .IsNullable = True
                    If value = "" Then
                        .Value = DBNull.Value
                    Else
                        If DataType = "Integer" Then
                            .Value = Val(value.ToString)
                        Else
                            .Value = value
                        End If
                    End If
                    .Value = IIf(value = "", DBNull.Value, value)

                    .SourceColumnNullMapping = True
                End With
                cmd.Parameters.Add(_param)
                cmd.Parameters.AddWithValue("@WhereGroupName", If(_GroupName, ""))
                cmd.Parameters.AddWithValue("@WhereHostName", If(_ComputerName, ""))
            Else
                ' The insert branch binds in VALUES order: HostName, left out when the setting is
                ' HostName because the setting parameter carries it, then GroupName, then the
                ' setting value.
                If Setting <> "HostName" Then
                    Dim param1 As OleDbParameter = New OleDbParameter
                    With param1
                        .ParameterName = "@" & "HostName"
                        .IsNullable = True
                        .Value = _ComputerName
                        .SourceColumnNullMapping = True
                    End With
                    cmd.Parameters.Add(param1)
                End If
                Dim param2 As OleDbParameter = New OleDbParameter
                With param2
                    .ParameterName = "@" & "GroupName"
                    .IsNullable = True
                    .Value = _GroupName
                    .SourceColumnNullMapping = True
                End With
                cmd.Parameters.Add(param2)
                Dim _param As OleDbParameter = New OleDbParameter
                With _param
                    .ParameterName = "@" & Setting
                    .IsNullable = True
                    .Value = IIf(value = "", DBNull.Value, value)
                    .SourceColumnNullMapping = True
                End With
                cmd.Parameters.Add(_param)
            End If
            Try
                With oAccessConn
                    If .State <> ConnectionState.Open Then
                        .Open()
                    End If
                End With
            Catch ex As OleDbException
            End Try
            Try
                ' A failing write is caught and passed to DW; Exists is still set to True
                ' afterwards.
                cmd.ExecuteNonQuery()
            Catch ex As OleDbException
                DW(ex.ToString)
            End Try
            Exists = True
        End If
    End Sub

    ''' <summary>
    ''' Returns True when at least one row has both the given group and host, with Nothing bound as
    ''' "". An OleDbException during the query leaves the result False, so a database error reads as
    ''' a missing computer and leads the writers to insert.
    ''' </summary>
    Public Overloads Function ComputerExists(ByVal ComputerName As String, ByVal GroupName As String) As Boolean
        Dim _method As String = New System.Diagnostics.StackFrame(1).GetMethod().DeclaringType.FullName
        Dim bReturn As Boolean = False
        Dim reader As OleDbDataReader = Nothing
        Try
            Try
                Dim cmd As New OleDbCommand("SELECT HostName FROM tblComputers WHERE GroupName = @GroupName AND HostName = @HostName", oAccessConn)
                cmd.Parameters.AddWithValue("@GroupName", If(GroupName, ""))
                cmd.Parameters.AddWithValue("@HostName", If(ComputerName, ""))
                With oAccessConn
                    If .State <> ConnectionState.Open Then
                        .Open()
                    End If
                End With
                reader = cmd.ExecuteReader
                ' HasRows is enough to answer, so no row is read.
                If reader.HasRows Then

                    bReturn = True
                End If
            Catch ex As OleDbException
                DW(ex.ToString)
            End Try
            reader.Close()
        Catch ex As OleDbException
            DW(ex.ToString)
        End Try
        Return bReturn
    End Function
    ''' <summary>
    ''' Default property, so an instance can be read as settings(cn, gn). The date is kept as text
    ''' in column dtFreeField1; Date.Parse throws on an empty or unparsable value, which is caught
    ''' and leaves Date.MinValue. The setter hands a Date to a String parameter, so VB formats it
    ''' with the current culture.
    ''' </summary>
    Default Property LastDNSCheck(ByVal cn As String, ByVal gn As String) As Date
        Get
            Dim _lastcheck As Date = Date.MinValue
            Try
                _lastcheck = Date.Parse(GetSetting("dtFreeField1", cn, gn))
            Catch ex As Exception
            End Try
            Return _lastcheck
        End Get
        Set(ByVal value As Date)
            SetSetting("dtFreeField1", value, cn, gn)
        End Set
    End Property
    Overloads Property ConnectAction(ByVal cn As String, ByVal gn As String) As String
        Get
            Return GetSetting("ConnectAction", cn, gn)
        End Get
        Set(ByVal Value As String)
            SetSetting("ConnectAction", Value, cn, gn)
        End Set
    End Property

    ''' <summary>
    ''' When the row exists, setting this moves the computer into group Value, because the update
    ''' changes GroupName on the row matched by the old gn; afterwards it must be addressed with the
    ''' new group.
    ''' </summary>
    Overloads Property GroupName(ByVal cn As String, ByVal gn As String) As String
        Get
            Return GetSetting("GroupName", cn, gn)
        End Get
        Set(ByVal Value As String)
            SetSetting("GroupName", Value, cn, gn)
        End Set
    End Property

    Overloads Property WindowsUserName(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim ret As String = GetSetting("WindowsUserName", cn, gn)
            Return ret
        End Get
        Set(ByVal Value As String)
            SetSetting("WindowsUserName", Value, cn, gn)
        End Set
    End Property

    Overloads Property WindowsPassword(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim Pass As String = GetSetting("WindowsPassword", cn, gn)
            Return Pass
        End Get
        Set(ByVal Value As String)
            SetSetting("WindowsPassword", Value, cn, gn)
        End Set
    End Property

    ''' <summary>
    ''' The stored text is converted to Boolean by VB: "True" and "False" convert, while an empty or
    ''' NULL value throws, is caught, and gives False. The setter passes the Boolean, which becomes
    ''' "True" or "False" text.
    ''' </summary>
    Overloads Property UseWindowsLogon(ByVal cn As String, ByVal gn As String) As Boolean
        Get
            Dim ssReturn As Boolean

            Try
                ssReturn = GetSetting("UseWindowsLogon", cn, gn)
            Catch ex As Exception
            End Try
            Return ssReturn
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("UseWindowsLogon", Value, cn, gn)
        End Set
    End Property

    Overloads Property msLoginName(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim ret As String = GetSetting("msLoginName", cn, gn)
            Return ret
        End Get
        Set(ByVal Value As String)
            SetSetting("msLoginName", Value, cn, gn)
        End Set
    End Property

    Overloads Property msLoginPassword(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim Pass As String = GetSetting("msLoginPassword", cn, gn)
            Return Pass
        End Get
        Set(ByVal Value As String)
            SetSetting("msLoginPassword", Value, cn, gn)
        End Set
    End Property

    Overloads Property VNCVersion(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim ret As String = GetSetting("VNCVersion", cn, gn)
            Return ret
        End Get
        Set(ByVal Value As String)
            SetSetting("VNCVersion", Value, cn, gn)
        End Set
    End Property

    Overloads Property Icon(ByVal cn As String, ByVal gn As String) As String
        Get
            Return GetSetting("Icon", cn, gn)
        End Get
        Set(ByVal Value As String)

            SetSetting("Icon", Value, cn, gn)
        End Set
    End Property

    Overloads Property IPAddress(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim _IP As String = GetSetting("IPAddress", cn, gn)
            Return _IP
        End Get
        Set(ByVal Value As String)
            SetSetting("IPAddress", Value, cn, gn)
        End Set
    End Property

    Overloads Property Location(ByVal cn As String, ByVal gn As String) As String
        Get
            Return GetSetting("Location", cn, gn)
        End Get
        Set(ByVal Value As String)
            SetSetting("Location", Value, cn, gn)
        End Set
    End Property

    Overloads Property PurchaseDate(ByVal cn As String, ByVal gn As String) As String
        Get
            Return GetSetting("PurchaseDate", cn, gn)
        End Get
        Set(ByVal Value As String)
            SetSetting("PurchaseDate", Value, cn, gn)
        End Set
    End Property

    Overloads Property User(ByVal cn As String, ByVal gn As String) As String
        Get
            Return GetSetting("User", cn, gn)
        End Get
        Set(ByVal Value As String)
            SetSetting("User", Value, cn, gn)
        End Set
    End Property

    Overloads Property PhoneNumber(ByVal cn As String, ByVal gn As String) As String
        Get
            Return GetSetting("PhoneNumber", cn, gn)
        End Get
        Set(ByVal Value As String)
            SetSetting("PhoneNumber", Value, cn, gn)
        End Set
    End Property

    Overloads Property PortNum(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim so As String = GetSetting("PortNum", cn, gn)
            Return so
        End Get
        Set(ByVal Value As String)
            SetSetting("PortNum", Value, cn, gn)
        End Set
    End Property

    ''' <summary>
    ''' Same conversion as UseWindowsLogon: missing or NULL reads as False.
    ''' </summary>
    Overloads Property OverrideCommandLine(ByVal cn As String, ByVal gn As String) As Boolean
        Get

            Dim ssReturn As Boolean
            Try
                ssReturn = GetSetting("OverrideCommandLine", cn, gn)
            Catch ex As Exception
            End Try

            Return ssReturn
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("OverrideCommandLine", Value, cn, gn)
        End Set
    End Property
    Overloads Property OverrideAction(ByVal cn As String, ByVal gn As String) As Boolean
        Get
            Dim ssReturn As Boolean
            Try
                ssReturn = GetSetting("OverrideAction", cn, gn)
            Catch ex As Exception
            End Try

            Return ssReturn
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("OverrideAction", Value, cn, gn)
        End Set
    End Property

    ''' <summary>
    ''' Returned as text with no conversion, so missing or NULL yields "" and the Try only guards
    ''' the query itself.
    ''' </summary>
    Overloads Property UseDSM(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String
            Try
                bReturn = GetSetting("UseDSM", cn, gn)
            Catch ex As Exception

            End Try

            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("UseDSM", Value, cn, gn)
        End Set
    End Property
    ''' <summary>
    ''' Falls back to "SecureVNCPlugin" when the column is empty, NULL or the row is missing.
    ''' </summary>
    Overloads Property DSMPlugin(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String
            Try
                bReturn = GetSetting("DSMPlugin", cn, gn)
                If bReturn = "" Then
                    bReturn = "SecureVNCPlugin"
                End If
            Catch ex As Exception

            End Try

            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("DSMPlugin", Value, cn, gn)
        End Set
    End Property
    Overloads Property UseMSAuth(ByVal cn As String, ByVal gn As String) As Boolean
        Get
            Dim bReturn As Boolean
            Try
                bReturn = GetSetting("UseMSAuth", cn, gn)
            Catch ex As Exception

            End Try

            Return bReturn
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("UseMSAuth", Value, cn, gn)
        End Set
    End Property

    ''' <summary>
    ''' Starts as True, so when the conversion fails, as for an empty or NULL value, the result
    ''' stays True; a computer inherits the background scan setting unless False is stored.
    ''' </summary>
    Overloads Property InheritBackgroundScan(ByVal cn As String, ByVal gn As String) As Boolean
        Get
            Dim bReturn As Boolean = True
            Try
                bReturn = GetSetting("InheritBackgroundScan", cn, gn)

            Catch ex As Exception

            End Try

            Return bReturn
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("InheritBackgroundScan", Value, cn, gn)
        End Set
    End Property
    ''' <summary>
    ''' Starts as False, so an empty, NULL or unconvertible value reads as no override.
    ''' </summary>
    Overloads Property NoBackgroundScan(ByVal cn As String, ByVal gn As String) As Boolean
        Get
            Dim bReturn As Boolean = False
            Try
                bReturn = GetSetting("NoBackgroundScan", cn, gn)

            Catch ex As Exception

            End Try

            Return bReturn
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("NoBackgroundScan", Value, cn, gn)
        End Set
    End Property


    ''' <summary>
    ''' Returned as text, with "False" substituted for empty, so callers compare strings instead of
    ''' receiving a Boolean.
    ''' </summary>
    Overloads Property bgVNC(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String = GetSetting("bgVNC", cn, gn)
            If bReturn = "" Then
                bReturn = "False"
            End If
            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("bgVNC", Value, cn, gn)
        End Set
    End Property
    Overloads Property WindowsStuff(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String = GetSetting("WindowsStuff", cn, gn)
            If bReturn = "" Then
                bReturn = "False"
            End If
            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("WindowsStuff", Value, cn, gn)
        End Set
    End Property
    Overloads Property bgRDP(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String = GetSetting("bgRDP", cn, gn)
            If bReturn = "" Then
                bReturn = "False"
            End If
            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("bgRDP", Value, cn, gn)
        End Set
    End Property
    ''' <summary>
    ''' Unlike bgVNC and bgRDP, an empty value here reads as "True".
    ''' </summary>
    Overloads Property bgPing(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String = GetSetting("bgPing", cn, gn)
            If bReturn = "" Then
                bReturn = "True"
            End If
            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("bgPing", Value, cn, gn)
        End Set
    End Property
    ''' <summary>
    ''' An empty value reads as "True", as with bgPing.
    ''' </summary>
    Overloads Property bgOverRide(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String = GetSetting("bgOverRide", cn, gn)
            If bReturn = "" Then
                bReturn = "True"
            End If
            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("bgOverRide", Value, cn, gn)
        End Set
    End Property
    ''' <summary>
    ''' Empty reads as "False"; the same pattern holds for EmailOnDown, Windows and the other text
    ''' flags below.
    ''' </summary>
    Overloads Property EmailOnUp(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String = GetSetting("EmailOnUp", cn, gn)
            If bReturn = "" Then
                bReturn = "False"
            End If
            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("EmailOnUp", Value, cn, gn)
        End Set
    End Property
    Overloads Property EmailOnDown(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String = GetSetting("EmailOnDown", cn, gn)
            If bReturn = "" Then
                bReturn = "False"
            End If
            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("EmailOnDown", Value, cn, gn)
        End Set
    End Property
    Overloads Property Windows(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String = GetSetting("Windows", cn, gn)
            If bReturn = "" Then
                bReturn = "False"
            End If
            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("Windows", Value, cn, gn)
        End Set
    End Property

    Overloads Property ConnectOnUp(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String = GetSetting("ConnectOnUp", cn, gn)
            If bReturn = "" Then
                bReturn = "False"
            End If
            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("ConnectOnUp", Value, cn, gn)
        End Set
    End Property
    Overloads Property ConnectOnUpOnce(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String = GetSetting("ConnectOnUp", cn, gn)
            If bReturn = "" Then
                bReturn = "False"
            End If
            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("ConnectOnUp", Value, cn, gn)
        End Set
    End Property
    Overloads Property RunCommandOnDown(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String = GetSetting("RunCommandOnDown", cn, gn)
            If bReturn = "" Then
                bReturn = "False"
            End If
            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("RunCommandOnDown", Value, cn, gn)
        End Set
    End Property
    Overloads Property CommandToRun(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String = GetSetting("CommandToRun", cn, gn)
            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("CommandToRun", Value, cn, gn)
        End Set
    End Property
    Overloads Property PopupOnDown(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String = GetSetting("PopupOnDown", cn, gn)
            If bReturn = "" Then
                bReturn = "False"
            End If
            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("PopupOnDown", Value, cn, gn)
        End Set
    End Property
    Overloads Property RunScriptOnUp(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String = GetSetting("RunScriptOnUp", cn, gn)
            If bReturn = "" Then
                bReturn = "False"
            End If
            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("RunScriptOnUp", Value, cn, gn)
        End Set
    End Property
    Overloads Property ScriptToRun(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String = GetSetting("ScriptToRun", cn, gn)

            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("ScriptToRun", Value, cn, gn)
        End Set
    End Property
    Overloads Property OverrideTS(ByVal cn As String, ByVal gn As String) As Boolean
        Get
            Dim bReturn As Boolean
            Try
                bReturn = GetSetting("OverrideTS", cn, gn)

            Catch ex As Exception

            End Try

            Return bReturn
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("OverrideTS", Value, cn, gn)
        End Set
    End Property

    Overloads Property TS_UserName(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String = GetSetting("TS_UserName", cn, gn)

            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("TS_UserName", Value, cn, gn)
        End Set
    End Property
    Overloads Property TS_Password(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String = GetSetting("TS_Password", cn, gn)

            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("TS_Password", Value, cn, gn)
        End Set
    End Property
    ''' <summary>
    ''' An empty value is replaced with "4" before returning.
    ''' </summary>
    Overloads Property TS_Resolution(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String = ""


            bReturn = GetSetting("TS_Resolution", cn, gn)
            If bReturn = "" Then
                bReturn = "4"
            End If
            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("TS_Resolution", Value, cn, gn)
        End Set
    End Property

    ''' <summary>
    ''' The text is held in a String and converted to Boolean on return; "" is turned into "False"
    ''' first so a missing value gives False, but there is no Try, so text VB cannot convert throws
    ''' to the caller.
    ''' </summary>
    Overloads Property RDP_NLA(ByVal cn As String, ByVal gn As String) As Boolean
        Get
            Dim bReturn As String
            bReturn = GetSetting("RDP_NLA", cn, gn)
            If bReturn = "" Then
                bReturn = "False"
            End If
            Return bReturn
        End Get
        Set(ByVal value As Boolean)
            SetSetting("RDP_NLA", value, cn, gn)
        End Set
    End Property


    Overloads Property RDPPort(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String = GetSetting("RDPPort", cn, gn)

            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("RDPPort", Value, cn, gn)
        End Set
    End Property
    Overloads Property RDP_Console(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String = ""

            bReturn = GetSetting("RDP_Console", cn, gn)
            If bReturn = "" Then
                bReturn = "False"
            End If
            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("RDP_Console", Value, cn, gn)
        End Set
    End Property
    ''' <summary>
    ''' Returned as raw text; missing and NULL both read as "".
    ''' </summary>
    Overloads Property TS_FullScreen(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String
            Try
                bReturn = GetSetting("TS_FullScreen", cn, gn)

            Catch ex As Exception
            End Try


            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("TS_FullScreen", Value, cn, gn)
        End Set
    End Property
    Overloads Property TS_Compression(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String
            Try
                bReturn = GetSetting("TS_Compression", cn, gn)
            Catch ex As Exception

            End Try

            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("TS_Compression", Value, cn, gn)
        End Set
    End Property
    Overloads Property TS_CacheBitMaps(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String
            Try
                bReturn = GetSetting("TS_CacheBitMaps", cn, gn)
            Catch ex As Exception

            End Try

            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("TS_CacheBitMaps", Value, cn, gn)
        End Set
    End Property
    Overloads Property ScanName(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim bReturn As String
            Try
                bReturn = GetSetting("ScanName", cn, gn)

            Catch ex As Exception
            End Try


            Return bReturn
        End Get
        Set(ByVal Value As String)
            SetSetting("ScanName", Value, cn, gn)
        End Set
    End Property
    ''' <summary>
    ''' Kept in column strFreeField3 and True only when the stored text equals "true", which is what
    ''' the setter writes; any other text reads as False.
    ''' </summary>
    Overloads Property HideComputer(ByVal cn As String, ByVal gn As String) As Boolean
        Get
            Dim bReturn As Boolean = False
            Try

                If GetSetting("strFreeField3", cn, gn) = "true" Then
                    bReturn = True
                End If
            Catch ex As Exception
            End Try
            Return bReturn
        End Get
        Set(ByVal value As Boolean)
            ' Only a True value is written; assigning False leaves the stored text as it was.
            If value Then
                SetSetting("strFreeField3", "true", cn, gn)
            End If
        End Set
    End Property
    ''' <summary>
    ''' The exception from an unconvertible value, including an empty one, is caught and the result
    ''' stays False.
    ''' </summary>
    Overloads Property UseIP(ByVal cn As String, ByVal gn As String) As Boolean
        Get
            Dim bReturn As Boolean
            Try
                bReturn = GetSetting("UseIP", cn, gn)

            Catch ex As Exception
                ex.ToString()
            End Try

            Return bReturn
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("UseIP", Value, cn, gn)
        End Set
    End Property
    ''' <summary>
    ''' Decides whether to use the IP address by checking three levels in order: this computer's
    ''' UseIP, the group's GroupSettings.UseIP, then PS.UseIP. The first True wins and later levels
    ''' are not read, so a lower level can turn the option on but never off; for example computer
    ''' False and group True returns True without consulting PS.
    ''' </summary>
    Function ShouldUseIP(ByVal cn As String, ByVal gn As String) As Boolean


        If UseIP(cn, gn) Then
            Return True
        End If
        If GroupSettings.UseIP(gn) Then
            Return True
        End If
        If PS.UseIP Then
            Return True
        End If

        Return False
    End Function
    ''' <summary>
    ''' The setter converts with Value.ToString explicitly, which yields the same "True" or "False"
    ''' text the implicit conversion in other setters produces.
    ''' </summary>
    Overloads Property FoundVNC(ByVal cn As String, ByVal gn As String) As Boolean
        Get
            Dim bReturn As Boolean
            Try
                bReturn = GetSetting("FoundVNC", cn, gn)
            Catch ex As Exception

            End Try

            Return bReturn
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("FoundVNC", Value.ToString, cn, gn)
        End Set
    End Property
    Overloads Property HasRDP(ByVal cn As String, ByVal gn As String) As Boolean
        Get
            Dim bReturn As Boolean
            Try
                bReturn = GetSetting("HasRDP", cn, gn)
            Catch ex As Exception

            End Try

            Return bReturn
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("HasRDP", Value.ToString, cn, gn)
        End Set
    End Property

    Overloads Property TS_Override(ByVal cn As String, ByVal gn As String) As Boolean
        Get
            Dim bReturn As Boolean
            Try
                bReturn = GetSetting("TS_Override", cn, gn)

            Catch ex As Exception
            End Try

            Return bReturn
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("TS_Override", Value, cn, gn)
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the column as "online"; Access column names are not case-sensitive, so this
    ''' matches the Online column that SetSettings writes.
    ''' </summary>
    Overloads Property Online(ByVal cn As String, ByVal gn As String) As Boolean
        Get
            Dim bReturn As Boolean
            Try
                bReturn = GetSetting("online", cn, gn)

            Catch ex As Exception
            End Try

            Return bReturn
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("online", Value, cn, gn)
        End Set
    End Property


    Overloads Property LaunchAction(ByVal cn As String, ByVal gn As String) As String
        Get
            Return GetSetting("LaunchAction", cn, gn)
        End Get
        Set(ByVal Value As String)
            SetSetting("LaunchAction", Value, cn, gn)
        End Set
    End Property
    Overloads Property CommandLine(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim so As String = GetSetting("CommandLine", cn, gn)
            Return so
        End Get
        Set(ByVal Value As String)
            SetSetting("CommandLine", Value, cn, gn)
        End Set
    End Property
    ''' <summary>
    ''' The getter returns cn itself without querying. The setter renames through SetSetting with
    ''' HostName: it updates the row matched by the old name, or, when none exists, inserts a row
    ''' whose host name is Value.
    ''' </summary>
    Overloads Property Computer(ByVal cn As String, ByVal gn As String) As String
        Get
            Return cn
        End Get
        Set(ByVal Value As String)
            SetSetting("HostName", Value, cn, gn)
        End Set
    End Property
    Overloads Property LastRefresh(ByVal cn As String, ByVal gn As String) As String
        Get
            Return GetSetting("LastRefresh", cn, gn)
        End Get
        Set(ByVal Value As String)
            SetSetting("LastRefresh", Value, cn, gn)
        End Set
    End Property
    ''' <summary>
    ''' When the computer's address was last refreshed from DNS; an unset or unreadable value gives
    ''' the zero date.
    ''' </summary>
    Overloads Property LastDNSlookup(ByVal cn As String, ByVal gn As String) As Date
        Get
            Dim d As Date
            Date.TryParse(GetSetting("LastDNSlookup", cn, gn), d)
            Return d
        End Get
        Set(ByVal Value As Date)
            SetSetting("LastDNSlookup", Value.ToString, cn, gn)
        End Set
    End Property
    ''' <summary>
    ''' The setter writes the text as given; only SetSettings with a ComputerProps passes comments
    ''' through MakeNice.
    ''' </summary>
    Overloads Property Comments(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim _comments As String = GetSetting("Comments", cn, gn)
            Return _comments
        End Get
        Set(ByVal Value As String)
            SetSetting("Comments", Value, cn, gn)
        End Set
    End Property
    Overloads Property ViewerPath(ByVal cn As String, ByVal gn As String) As String
        Get
            Return GetSetting("ViewerPath", cn, gn)
        End Get
        Set(ByVal Value As String)
            SetSetting("ViewerPath", Value, cn, gn)
        End Set
    End Property
    Overloads Property VNCBrand(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim _brand As String = GetSetting("VNCBrand", cn, gn)

            Return _brand
        End Get
        Set(ByVal Value As String)
            SetSetting("VNCBrand", Value, cn, gn)
        End Set
    End Property

    ''' <summary>
    ''' Password and PasswordEnc are separate columns, and both getters return the stored text
    ''' unchanged.
    ''' </summary>
    Overloads Property Password(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim Pass As String = GetSetting("Password", cn, gn)

            Return Pass
        End Get
        Set(ByVal Value As String)
            SetSetting("Password", Value, cn, gn)
        End Set
    End Property
    Overloads Property PasswordEnc(ByVal cn As String, ByVal gn As String) As String
        Get
            Return GetSetting("PasswordEnc", cn, gn)
        End Get
        Set(ByVal Value As String)
            SetSetting("PasswordEnc", Value, cn, gn)
        End Set
    End Property
    ''' <summary>
    ''' Starts as False, so an empty or unconvertible value reads as not inheriting the password.
    ''' </summary>
    Overloads Property InheritPassword(ByVal cn As String, ByVal gn As String) As Boolean
        Get
            Dim so As Boolean = False
            Try
                so = GetSetting("InheritPassword", cn, gn)

            Catch ex As Exception

            End Try

            Return so
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("InheritPassword", Value, cn, gn)
        End Set
    End Property


    ''' <summary>
    ''' An empty value is replaced with "00-00-00-00-00-00", so callers always receive a MAC-shaped
    ''' string even when none is stored.
    ''' </summary>
    Overloads Property Mac(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim _mac As String = GetSetting("Mac", cn, gn)
            If _mac = "" Then
                _mac = "00-00-00-00-00-00"
            End If
            Return _mac

        End Get
        Set(ByVal Value As String)
            SetSetting("Mac", Value, cn, gn)
        End Set
    End Property
    Overloads Property LastUser(ByVal cn As String, ByVal gn As String) As String
        Get
            Dim _user As String = GetSetting("LastUser", cn, gn)

            Return _user
        End Get
        Set(ByVal Value As String)
            SetSetting("LastUser", Value, cn, gn)
        End Set
    End Property
    ''' <summary>
    ''' Kept and returned as plain text, with no date parsing, unlike LastDNSlookup and
    ''' LastDNSCheck.
    ''' </summary>
    Overloads Property LastPolled(ByVal cn As String, ByVal gn As String) As String
        Get
            Return GetSetting("LastPolled", cn, gn)
        End Get
        Set(ByVal Value As String)
            SetSetting("LastPolled", Value, cn, gn)
        End Set
    End Property
    Overloads Property LastUp(ByVal cn As String, ByVal gn As String) As String
        Get
            Return GetSetting("LastUp", cn, gn)
        End Get
        Set(ByVal Value As String)
            SetSetting("LastUp", Value, cn, gn)
        End Set
    End Property
    Overloads Property LastAccess(ByVal cn As String, ByVal gn As String) As String
        Get
            Return GetSetting("LastAccess", cn, gn)
        End Get
        Set(ByVal Value As String)
            SetSetting("LastAccess", Value, cn, gn)
        End Set
    End Property
    Overloads Property LastDeployedProfile(ByVal cn As String, ByVal gn As String) As String
        Get
            Return GetSetting("LastDeployedProfile", cn, gn)
        End Get
        Set(ByVal Value As String)
            SetSetting("LastDeployedProfile", Value, cn, gn)
        End Set
    End Property
    Overloads Property Scale(ByVal cn As String, ByVal gn As String) As String
        Get
            Return GetSetting("Scale", cn, gn)
        End Get
        Set(ByVal Value As String)
            SetSetting("Scale", Value, cn, gn)
        End Set
    End Property

    Overloads Property CompanyName(ByVal cn As String, ByVal gn As String) As String
        Get
            Return GetSetting("CompanyName", cn, gn)
        End Get
        Set(ByVal Value As String)
            SetSetting("CompanyName", Value, cn, gn)
        End Set
    End Property
    Overloads Property Tag(ByVal cn As String, ByVal gn As String) As String
        Get
            Return GetSetting("Tag", cn, gn)
        End Get
        Set(ByVal Value As String)
            SetSetting("Tag", Value, cn, gn)
        End Set
    End Property
    Overloads Property EmailAddress(ByVal cn As String, ByVal gn As String) As String
        Get
            Return GetSetting("EmailAddress", cn, gn)
        End Get
        Set(ByVal Value As String)
            SetSetting("EmailAddress", Value, cn, gn)
        End Set
    End Property
    Overloads Property ServerPath(ByVal cn As String, ByVal gn As String) As String
        Get
            Return GetSetting("ServerPath", cn, gn)
        End Get
        Set(ByVal Value As String)
            SetSetting("ServerPath", Value, cn, gn)
        End Set
    End Property

    ''' <summary>
    ''' Attached to the connection's StateChange event through Handles; its body is empty, so open
    ''' and close transitions trigger nothing here.
    ''' </summary>
    Private Sub oAccessConn_StateChange(sender As Object, e As StateChangeEventArgs) Handles oAccessConn.StateChange

    End Sub
End Class
End Namespace
