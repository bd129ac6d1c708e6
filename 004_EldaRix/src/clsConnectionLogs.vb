' Records remote connection sessions in the tblConnectionLogs table of a Jet database and reads
' them back, either as ConnectLog records or as a plain-text report. ConnectAction inserts a row
' when a session starts. DisconnectAction later stamps that row by matching computer, group and
' start-time text, so callers must pass the identical ConnectTime string to both. GetLogsText
' builds its report from GetLogs. Every method uses the one connection made in the constructor,
' opening it when it is not open and closing it before returning.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.Common
Public Class clsConnectionLogs
    Dim Conn As String
    ''' <summary>
    ''' Single connection shared by every method of the instance; it is left closed between calls.
    ''' </summary>
    Dim oAccessConn As OleDbConnection

	Public Sub New()

		Dim dbpath As String = PS.databasepath
		Conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbpath & ";Persist Security Info=False"
		oAccessConn = New OleDbConnection(Conn)
	End Sub
	''' <summary>
	''' One row of tblConnectionLogs as GetLogs returns it; ConnectTime and DisconnectTime stay at
	''' Date's default (year 1) when the stored value is absent or can't be parsed.
	''' </summary>
	Public Structure ConnectLog
		Dim ID As String
		Dim ComputerName As String
		Dim GroupName As String
		Dim ConnectTime As Date
		Dim DisconnectTime As Date
		Dim UserName As String
		Dim srcComputer As String
		Dim Message As String
		Dim ConnectType As Integer
	End Structure
    Public Sub UpdateConnection(ByVal ComputerName As String, ByVal GroupName As String, ByVal ConnectTime As String, ByVal Connected As Boolean)

    End Sub
    ''' <summary>
    ''' Inserts one session row. The OLE DB provider binds parameters by position, not by name, so
    ''' the Parameters.Add calls below must stay in the order of the VALUES list, and the spelling
    ''' of the ConnectTime placeholder has no effect. UserName and srcComputer come from the running
    ''' process, not from the arguments.
    ''' </summary>
    Public Sub ConnectAction(ByVal ComputerName As String, ByVal GroupName As String, ByVal ConnectTime As String, ByVal Message As String, ByVal ConnectType As Integer)
        ' Single quotes are stripped, so "it's down" is stored as "its down".
        Message = Replace(Message, "'", "")
        ' ConnectType:  0 = VNC, 1 = RDP
        Dim SQL As String = "INSERT INTO tblConnectionLogs ([ComputerName],[ConnectTime],[Message],[UserName],[srcComputer],[GroupName],[ConnectType]) VALUES (@ComputerName, @ConnecTime, @Message, @UserName, @srcComputer, @GroupName,@ConnectType)"
        Dim oAccessCmd As OleDbCommand = New OleDbCommand(SQL, oAccessConn)

        Dim ParamComputerName As OleDbParameter = New OleDbParameter()
        ParamComputerName.ParameterName = "@ComputerName"
        ParamComputerName.IsNullable = True
        ParamComputerName.Value = ComputerName
        ParamComputerName.SourceColumnNullMapping = True
        oAccessCmd.Parameters.Add(ParamComputerName)

        Dim ParamConnectTime As OleDbParameter = New OleDbParameter()
        ParamConnectTime.ParameterName = "@ConnecTime"
        ParamConnectTime.IsNullable = True
        ParamConnectTime.Value = ConnectTime
        ParamConnectTime.SourceColumnNullMapping = True
        oAccessCmd.Parameters.Add(ParamConnectTime)

        Dim ParamMessage As OleDbParameter = New OleDbParameter()
        ParamMessage.ParameterName = "@Message"
        ParamMessage.IsNullable = True
        ' An empty message, or Nothing, which VB compares equal to "", is stored as NULL.
        ParamMessage.Value = IIf(Message = "", DBNull.Value, Message)
        ParamMessage.SourceColumnNullMapping = True
        oAccessCmd.Parameters.Add(ParamMessage)

        Dim ParamUsername As OleDbParameter = New OleDbParameter()
        ParamUsername.ParameterName = "@UserName"
        ParamUsername.IsNullable = True
        Dim sUser As String = My.User.CurrentPrincipal.Identity.Name
        ParamUsername.Value = IIf(sUser = "", DBNull.Value, sUser)
        ParamUsername.SourceColumnNullMapping = True
        oAccessCmd.Parameters.Add(ParamUsername)

        Dim Paramsrc As OleDbParameter = New OleDbParameter()
        Paramsrc.ParameterName = "@srcComputer"
        Paramsrc.IsNullable = True
        Dim sSource As String = My.Computer.Name
        Paramsrc.Value = IIf(sSource = "", DBNull.Value, sSource)
        Paramsrc.SourceColumnNullMapping = True
        oAccessCmd.Parameters.Add(Paramsrc)

        Dim ParamGroup As OleDbParameter = New OleDbParameter
        ParamGroup.ParameterName = "@GroupName"
        ParamGroup.IsNullable = True
        ParamGroup.Value = GroupName
        ParamGroup.SourceColumnNullMapping = True
        oAccessCmd.Parameters.Add(ParamGroup)

        Dim ParamConnectionType As OleDbParameter = New OleDbParameter()
        ParamConnectionType.ParameterName = "@ConnectType"
        ParamConnectionType.IsNullable = True
        ParamConnectionType.Value = ConnectType
        ParamConnectionType.SourceColumnNullMapping = True
        oAccessCmd.Parameters.Add(ParamConnectionType)

        ' Only OleDbException is caught and handed to DW; other exceptions reach the caller after
        ' Finally closes the connection.
        Try
            If oAccessConn.State <> ConnectionState.Open Then
                oAccessConn.Open()
            End If
            oAccessCmd.ExecuteNonQuery()
        Catch ex As OleDbException
            DW(ex.ToString)
        Finally
            oAccessConn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Writes the current local time, as text in the current culture, into DisconnectTime of every
    ''' row whose computer, group and ConnectTime text match; if none match, nothing changes.
    ''' Nothing arguments are sent as "". Parameter order must follow the WHERE clause because
    ''' binding is positional.
    ''' </summary>
    Public Sub DisconnectAction(ByVal ComputerName As String, ByVal GroupName As String, ByVal ConnectTime As String)
        Dim SQL As String = "UPDATE tblConnectionLogs SET [DisconnectTime] = '" & Now.ToString & "' WHERE [ComputerName] = @ComputerName AND [GroupName] = @GroupName AND [ConnectTime] = @ConnectTime"
        Dim oAccessCmd As OleDbCommand = New OleDbCommand(SQL, oAccessConn)
        oAccessCmd.Parameters.AddWithValue("@ComputerName", If(ComputerName, ""))
        oAccessCmd.Parameters.AddWithValue("@GroupName", If(GroupName, ""))
        oAccessCmd.Parameters.AddWithValue("@ConnectTime", If(ConnectTime, ""))
        Try
            If Me.oAccessConn.State <> ConnectionState.Open Then
                Me.oAccessConn.Open()
            End If
            oAccessCmd.ExecuteNonQuery()
        Catch ex As System.Data.OleDb.OleDbException
            DW(ex.ToString)
        Finally
            oAccessConn.Close()
        End Try
    End Sub
    Public Function GetLogs(ByVal ComputerName As String, ByVal GroupName As String) As List(Of ConnectLog)
        Dim Logs As List(Of ConnectLog) = New List(Of ConnectLog)
        Dim oAcessCmd As OleDbCommand
        Dim oAccessRdr As OleDbDataReader = Nothing
        ' Rows come back sorted by ConnectTime; GroupName is added first because the WHERE clause
        ' names it first.
        oAcessCmd = New OleDbCommand("SELECT * FROM tblConnectionLogs WHERE GroupName = @GroupName AND ComputerName = @ComputerName ORDER BY [ConnectTime]", Me.oAccessConn)
        oAcessCmd.Parameters.AddWithValue("@GroupName", If(GroupName, ""))
        oAcessCmd.Parameters.AddWithValue("@ComputerName", If(ComputerName, ""))
        Try
        If Me.oAccessConn.State <> ConnectionState.Open Then
            Me.oAccessConn.Open()
        End If
        oAccessRdr = oAcessCmd.ExecuteReader
        If oAccessRdr.HasRows Then
            While oAccessRdr.Read
                Dim CL As ConnectLog
                CL = New ConnectLog
                ' Computer and group come from the arguments; the query returns only rows where
                ' they match.
                CL.ComputerName = ComputerName
                CL.GroupName = GroupName
                Try
                    ' An unparseable start time goes to DW and stays at the default date, year 1.
                    CL.ConnectTime = DateTime.Parse(oAccessRdr("ConnectTime").ToString)
                Catch ex As FormatException
                    DW(ex.ToString)
                End Try
                Try
                    ' DisconnectTime is set only when IsDate accepts the column, so an open
                    ' session (NULL) keeps the default date.
                    If IsDate(oAccessRdr("DisconnectTime")) = True Then
                        CL.DisconnectTime = DateTime.Parse(oAccessRdr("DisconnectTime").ToString)
                    End If

                Catch ex As System.Data.OleDb.OleDbException
                    DW(ex.ToString)
                End Try
                CL.ID = oAccessRdr("ID").ToString
                ' A NULL ConnectType reads as 0, which GetLogsText labels VNC.
                CL.ConnectType = If(IsDBNull(oAccessRdr("ConnectType")), 0, CInt(oAccessRdr("ConnectType")))
                CL.Message = oAccessRdr("Message").ToString
                CL.UserName = oAccessRdr("UserName").ToString
                CL.srcComputer = oAccessRdr("srcComputer").ToString
                Logs.Add(CL)
            End While
        End If        ' Close it   
        Finally
            ' The reader is Nothing if opening or executing failed, hence the check.
            If oAccessRdr IsNot Nothing Then oAccessRdr.Close()
            Me.oAccessConn.Close()
        End Try

        Return Logs
    End Function
    ''' <summary>
    ''' Formats the rows from GetLogs as text: a banner naming the computer, then for each session
    ''' its type, user, source, start, end and duration, followed by a dashed separator.
    ''' </summary>
    Public Function GetLogsText(ComputerName As String, GroupName As String) As String
        Dim Logs As List(Of ConnectLog) = New List(Of ConnectLog)
        Dim crlf As String = vbCrLf
        Dim crlf2 As String = crlf + crlf
        Dim crlf3 As String = crlf + crlf + crlf
        Dim tab As String = "  "
        Logs = Me.GetLogs(ComputerName, GroupName)

        Dim LogText As String = ""

        ' Header
        LogText = LogText + "===========================================================" + crlf
        LogText = LogText + "  Connection Logs for: " + ComputerName + crlf
        LogText = LogText + "===========================================================" + crlf2
        For Each cc As ConnectLog In Logs
            ' An exception while formatting an entry is swallowed; text already appended for it
            ' stays and the loop goes on.
            Try
                'ConnectType:  0 = VNC, 1 = RDP
                Select Case cc.ConnectType
                    Case 0
                        LogText = LogText + "Connect Type:" & tab & "VNC" + crlf
                    Case 1
                        LogText = LogText + "Connect Type:" & tab & "RDP" + crlf
                    Case 2
                        LogText = LogText + "Connect Type:" & tab & "Other" + crlf
                End Select
                LogText = LogText + "UserName:" & tab & cc.UserName + crlf
                LogText = LogText + "Source:" & tab & cc.srcComputer + crlf
                LogText = LogText + "Started:   " & tab & cc.ConnectTime.ToString + crlf
                LogText = LogText + "Disconnected:" & tab & cc.DisconnectTime.ToString + crlf2
                Dim Duration As Integer = 0
                ' Duration is computed only when the end year is not before the start year, so an
                ' unset end (year 1) leaves it at 0. Example: 10:00:00 to 11:30:40 is 90.67
                ' minutes, floored by Int to 90.
                If cc.DisconnectTime.Year >= cc.ConnectTime.Year Then
                    Duration = CInt(Int((cc.DisconnectTime.Subtract(cc.ConnectTime)).TotalMinutes))
                End If
                LogText = LogText + "Duration: " + Duration.ToString + " minutes" + crlf2
                LogText = LogText + "---------------------------------------" + crlf2
            Catch

            End Try
        Next
        Return LogText
    End Function
End Class
