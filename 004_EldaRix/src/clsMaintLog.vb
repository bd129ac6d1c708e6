' Stores, edits and reads maintenance notes in the tblMaintenance table of a Jet database, keyed
' by a numeric ID and filtered by computer and group name. Each method builds its own command on
' the one connection made in the constructor, opens it if it is closed and closes it again before
' returning. GetLogsText formats the list from GetLogs. GetLog, DeleteLog and ModifyLog address a
' single row by converting the string ID with Val.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.Common


Public Class clsMaintLog
    Dim Conn As String
    ''' <summary>
    ''' Shared by every method; it is left closed between calls, so each method opens it first.
    ''' </summary>
    Dim oAccessConn As OleDbConnection
    Public Sub New()
        Dim dbpath As String = PS.databasepath
        Conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbpath & ";Persist Security Info=False"
        oAccessConn = New OleDbConnection(Conn)

    End Sub
    ''' <summary>
    ''' One tblMaintenance row with every column held as text, ID and MaintDate included.
    ''' </summary>
    Public Structure MaintLog
        Dim ID As String
        Dim MaintDate As String
        Dim Subject As String
        Dim User As String
        Dim Data As String
        Dim strSource As String
        Dim Group As String
        Dim ComputerName As String
    End Structure
    ''' <summary>
    ''' Returns all notes for one group and computer in the order the database yields them, since no
    ''' ORDER BY is given. Parameters bind by position, so GroupName is added before ComputerName to
    ''' match the WHERE clause.
    ''' </summary>
    Public Function GetLogs(ByVal ComputerName As String, ByVal Group As String) As List(Of MaintLog)
        Dim Logs As List(Of MaintLog) = New System.Collections.Generic.List(Of MaintLog)
        Dim oAcessCmd As OleDbCommand
        Dim oAccessRdr As OleDbDataReader
        oAcessCmd = New OleDbCommand("SELECT * FROM tblMaintenance WHERE GroupName = @GroupName AND ComputerName = @ComputerName", Me.oAccessConn)
        oAcessCmd.Parameters.AddWithValue("@GroupName", If(Group, ""))
        oAcessCmd.Parameters.AddWithValue("@ComputerName", If(ComputerName, ""))
        If Me.oAccessConn.State <> ConnectionState.Open Then
            Me.oAccessConn.Open()
        End If
        oAccessRdr = oAcessCmd.ExecuteReader
        If oAccessRdr.HasRows Then
            While oAccessRdr.Read
                Dim ml As MaintLog

                ' A provider error while reading a column goes to DW, and the record is still
                ' added below.
                Try
                    ml.ID = oAccessRdr("ID").ToString
                    ml.ComputerName = oAccessRdr("ComputerName").ToString
                    ml.Data = oAccessRdr("Data").ToString
                    ml.Group = oAccessRdr("GroupName").ToString
                    ml.MaintDate = oAccessRdr("MaintDate").ToString
                    ml.strSource = oAccessRdr("strSource").ToString
                    ml.Subject = oAccessRdr("Subject").ToString
                    ml.User = oAccessRdr("User").ToString
                Catch ex As System.Data.OleDb.OleDbException
                    DW(ex.ToString)
                End Try

                Try
                    Logs.Add(ml)
                Catch ex As System.Exception
                    MsgBox(ex.ToString)
                End Try

            End While
        End If

        oAccessRdr.Close()
        oAcessCmd.Dispose()
        Me.oAccessConn.Close()
        Return Logs
    End Function
    ''' <summary>
    ''' Builds a text report of the notes from GetLogs under a banner naming the computer; each note
    ''' shows date, user, subject and contents, then a dashed separator.
    ''' </summary>
    Public Function GetLogsText(ComputerName As String, GroupName As String) As String
        Dim Logs As List(Of MaintLog) = New List(Of MaintLog)
        Dim crlf As String = vbCrLf
        Dim crlf2 As String = crlf + crlf
        Dim crlf3 As String = crlf + crlf + crlf
        Dim tab As String = "  "
        Logs = Me.GetLogs(ComputerName, GroupName)

        Dim LogText As String = ""

        ' Header
        LogText = LogText + "===========================================================" + crlf
        LogText = LogText + "  Maintenance Logs for: " + ComputerName + crlf
        LogText = LogText + "===========================================================" + crlf2
        For Each ml As MaintLog In Logs
            ' An exception while formatting one note is swallowed and the loop moves to the next
            ' note.
            Try
                ' Notes with an empty MaintDate are left out of the report.
                If ml.MaintDate <> "" Then
                    LogText = LogText + "Created:" & tab & ml.MaintDate + crlf
                    LogText = LogText + "User:   " & tab & ml.User + crlf
                    LogText = LogText + "Subject:" & tab & ml.Subject + crlf2
                    LogText = LogText + "Contents:" + crlf2
                    LogText = LogText + ml.Data + crlf2
                    LogText = LogText + "---------------------------------------" + crlf2
                End If
            Catch

            End Try
        Next
        Return LogText
    End Function
    ''' <summary>
    ''' Fetches one note by ID. Val turns the text into a number, so "42" matches 42 and non-numeric
    ''' text becomes 0. If several rows match, the last one read is returned; if none match, every
    ''' field of the result is Nothing.
    ''' </summary>
    Public Function GetLog(ID As String) As MaintLog
        Dim oAcessCmd As OleDbCommand
        Dim oAccessRdr As OleDbDataReader
        oAcessCmd = New OleDbCommand("SELECT * FROM tblMaintenance WHERE ID = @ID", Me.oAccessConn)
        oAcessCmd.Parameters.AddWithValue("@ID", Val(ID))
        Dim ml As MaintLog
        If Me.oAccessConn.State <> ConnectionState.Open Then
            Me.oAccessConn.Open()
        End If
        oAccessRdr = oAcessCmd.ExecuteReader
        If oAccessRdr.HasRows Then
            While oAccessRdr.Read

                ' The ID column is assigned directly and converted to String implicitly.
                ml.ID = oAccessRdr("ID")
                ml.ComputerName = oAccessRdr("ComputerName").ToString
                ml.Data = oAccessRdr("Data").ToString
                ml.Group = oAccessRdr("GroupName").ToString
                ml.MaintDate = oAccessRdr("MaintDate").ToString
                ml.strSource = oAccessRdr("strSource").ToString
                ml.Subject = oAccessRdr("Subject").ToString
                ml.User = oAccessRdr("User").ToString
            End While
        End If

        oAccessRdr.Close()
        oAcessCmd.Dispose()
        Me.oAccessConn.Close()
        Return ml
    End Function
    ''' <summary>
    ''' Deletes the note whose ID equals Val(ID); an unknown ID deletes nothing. "DELETE *" is
    ''' accepted by Jet SQL.
    ''' </summary>
    Public Sub DeleteLog(ByVal ID As String)
        Dim SQL As String = "DELETE * FROM tblMaintenance WHERE ID = @ID"
        Dim cmd = New OleDbCommand(SQL, Me.oAccessConn)
        cmd.Parameters.AddWithValue("@ID", Val(ID))
        ' Any exception, not only provider errors, is reported to DW so the cleanup below still
        ' runs.
        Try
            If oAccessConn.State <> ConnectionState.Open Then
                oAccessConn.Open()
            End If

            cmd.ExecuteNonQuery()
        Catch ex As Exception
            DW("Error Deleting: " + ex.ToString)
        End Try
        ' Cleanup has its own Try, so a failure while closing is ignored and not raised to the
        ' caller.
        Try
            cmd.Dispose()
            oAccessConn.Close()
        Catch
            ' do nothing
        End Try
    End Sub
    ''' <summary>
    ''' Inserts a new note. Log is a copy of the caller's structure, so stripping single quotes from
    ''' Subject and Data leaves the caller's value unchanged. Parameters must be added in the order
    ''' of the column list because the provider binds by position.
    ''' </summary>
    Public Sub AddLog(Log As MaintLog)
        Log.Subject = Replace(Log.Subject, "'", "")
        Log.Data = Replace(Log.Data, "'", "")

        Dim SQL As String = "INSERT INTO tblMaintenance ([MaintDate],[Subject],[Data],[User],[strSource],[ComputerName],[GroupName]) VALUES (@MaintDate, @Subject, @Data, @User, @strSource, @ComputerName, @GroupName)"
        Dim oAccessCmd As OleDbCommand = New OleDbCommand(SQL, Me.oAccessConn)

        Dim ParamDate As OleDbParameter = New OleDbParameter()
        ParamDate.ParameterName = "@MaintDate"
        ParamDate.IsNullable = True
        ' MaintDate is always sent as text and is the only field not turned into NULL when empty.
        ParamDate.Value = Log.MaintDate.ToString
        ParamDate.SourceColumnNullMapping = True
        oAccessCmd.Parameters.Add(ParamDate)

        Dim ParamSubject As OleDbParameter = New OleDbParameter()
        ParamSubject.ParameterName = "@Subject"
        ParamSubject.IsNullable = True
        ' Empty or Nothing text fields, such as a blank subject, are stored as NULL.
        ParamSubject.Value = IIf(Log.Subject = "", DBNull.Value, Log.Subject)
        ParamSubject.SourceColumnNullMapping = True
        oAccessCmd.Parameters.Add(ParamSubject)

        Dim ParamData As OleDbParameter = New OleDbParameter()
        ParamData.ParameterName = "@Data"
        ParamData.IsNullable = True
        ParamData.Value = IIf(Log.Data = "", DBNull.Value, Log.Data)
        ParamData.SourceColumnNullMapping = True
        oAccessCmd.Parameters.Add(ParamData)

        Dim ParamUser As OleDbParameter = New OleDbParameter()
        ParamUser.ParameterName = "@User"
        ParamUser.IsNullable = True
        ParamUser.Value = IIf(Log.User = "", DBNull.Value, Log.User)
        ParamUser.SourceColumnNullMapping = True
        oAccessCmd.Parameters.Add(ParamUser)

        Dim ParamSource As OleDbParameter = New OleDbParameter()
        ParamSource.ParameterName = "@strSource"
        ParamSource.IsNullable = True
        ParamSource.Value = IIf(Log.strSource = "", DBNull.Value, Log.strSource)
        ParamSource.SourceColumnNullMapping = True
        oAccessCmd.Parameters.Add(ParamSource)

        Dim ParamComputer As OleDbParameter = New OleDbParameter()
        ParamComputer.ParameterName = "@ComputerName"
        ParamComputer.IsNullable = True
        ParamComputer.Value = IIf(Log.ComputerName = "", DBNull.Value, Log.ComputerName)
        ParamComputer.SourceColumnNullMapping = True
        oAccessCmd.Parameters.Add(ParamComputer)


        Dim ParamGroup As OleDbParameter = New OleDbParameter()
        ParamGroup.ParameterName = "@GroupName"
        ParamGroup.IsNullable = True
        ParamGroup.Value = IIf(Log.Group = "", DBNull.Value, Log.Group)
        ParamGroup.SourceColumnNullMapping = True
        oAccessCmd.Parameters.Add(ParamGroup)

        ' Only OleDbException is reported to DW; other exceptions reach the caller after Finally
        ' closes the connection.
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
    ''' Overwrites every column of the row whose ID equals Val(log.ID). Unlike AddLog, Nothing
    ''' fields are sent as empty strings rather than NULL, and an empty string is stored as it is.
    ''' Parameter order follows the SET list and then ID, because binding is positional.
    ''' </summary>
    Public Sub ModifyLog(log As MaintLog)
        log.Subject = Replace(log.Subject, "'", "")
        log.Data = Replace(log.Data, "'", "")
        Dim SQL As String = "UPDATE tblMaintenance SET [MaintDate] = @MaintDate, [ComputerName] = @ComputerName, [Data] = @Data, [GroupName] = @GroupName, [strSource] = @strSource, [User] = @User, [Subject] = @Subject WHERE ID = @ID"
        Dim oAccessCmd As OleDbCommand = New OleDbCommand(SQL, Me.oAccessConn)
        oAccessCmd.Parameters.AddWithValue("@MaintDate", log.MaintDate.ToString)
        oAccessCmd.Parameters.AddWithValue("@ComputerName", If(log.ComputerName, ""))
        oAccessCmd.Parameters.AddWithValue("@Data", If(log.Data, ""))
        oAccessCmd.Parameters.AddWithValue("@GroupName", If(log.Group, ""))
        oAccessCmd.Parameters.AddWithValue("@strSource", If(log.strSource, ""))
        oAccessCmd.Parameters.AddWithValue("@User", If(log.User, ""))
        oAccessCmd.Parameters.AddWithValue("@Subject", If(log.Subject, ""))
        oAccessCmd.Parameters.AddWithValue("@ID", Val(log.ID))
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
End Class
