Imports System.IO
Imports System.Data.OleDb
''' <summary>
''' Reads the schema version of the shared database, applies upgrades to a temporary copy, then
''' copies that copy back over the main file.
''' </summary>
Public Class clsDatabaseVer
    Dim DatabasePath As String
    Dim tmpDatabasePath As String
    Public Sub DatabaseInit()
        ' The caller's debug setting is saved so logging can be forced on for the whole upgrade
        ' and restored at the end.
        Dim DevStat As Boolean = ShouldDebug
        ShouldDebug = True
        DW("Getting database version")
        ' The version is read from the main file before the copy is taken. A missing, empty or
        ' unreadable tblVer yields 0, which still counts as needing an upgrade.
        Dim ver As Integer = DataBaseVer()
        'Here we want to check the temp database, since we're not running on the main database
        'DataBaseVer looks at PS.databasepath which should now be pointing at the app folder
        Try
            ' PS.databasepath must contain vncscan.mdb in exactly this case, because Replace
            ' compares case-sensitively by default; e.g. C:\App\vncscan.mdb becomes
            ' C:\App\vncscan.tmp.mdb.
            tmpDatabasePath = Replace(PS.databasepath, "vncscan.mdb", "vncscan.tmp.mdb")
            ' Any leftover copy is removed first. The copy is taken on every run, even when no
            ' upgrade is needed, and a failure here is silent.
            If File.Exists(tmpDatabasePath) Then File.Delete(tmpDatabasePath)
            File.Copy(PS.databasepath, tmpDatabasePath, True)
        Catch ex As Exception

        End Try

        DW("Database Version = " & ver)
        ' Versions 4 and above skip the schema work and go straight to the copy-back below.
        If ver < 4 Then
            Try
                Dim response = MsgBox("Database Upgrade Required.  Press OK only after all other users have exited VNCScan.", MsgBoxStyle.OkCancel, "VNCScan Database Upgrade")
                If response = MsgBoxResult.Ok Then
                    'Make sure we are exclusive in the database...
                    'This requires all users to be out of the database for a short time for upgrades to be applied....
                    'if not all other users are out we should not continue.....
                    While Not DatabaseIsExclusive(tmpDatabasePath)
                        ' The loop repeats until an exclusive open succeeds. End stops the
                        ' application at once, so the copy-back below does not run on Cancel.
                        Dim resp = MsgBox("The database is opened by someone else right now.  Please close them out and press OK to continue.  To cancel and close out of VNCScan at this time, press Cancel", MsgBoxStyle.OkCancel, "Selrolio VNCScan Database Upgrade")
                        If resp = MsgBoxResult.Cancel Then End
                    End While
                    'Exclusive lock established, do all needed upgrades....
                    Select Case ver
                        'Version 
                        '1 Beta
                        '2 Production 3.09
                        '3 Possibly Debug Version
                        '4 Production 3.10
                        Case 2
                            ' Version 2 files get both the version 2 and version 3 column sets.
                            ' Version2Upgrades writes ver 2 into the temp copy; Version3Upgrades
                            ' writes no version.
                            Version2Upgrades()
                            Version3Upgrades() 'currently 3 is ceu production (not using 3.10 with other changes)
                        Case 3 'version 3 is production v4 so we have to support it
                            ' Version 4 is written only if the last step of Version4Upgrades
                            ' succeeds; 5 is then written unconditionally.
                            Version4Upgrades()
                            SetDatabaseVer(5)
                        Case 4
                        Case 5
                    End Select

                    ' no real reason for checking lol.... oh well
                    If DoesFieldExist("tblComputers", "strProgramFiles") Then
                        ' Version 6 is recorded only when strProgramFiles is present in
                        ' tblComputers of the temp copy. Versions 0, 1, 4 and 5 match no Case
                        ' above and reach only this check.
                        SetDatabaseVer(6)
                    Else
                        MsgBox("There was an error.  Please check the debug log under the Help menu to see what happened")
                    End If

                End If
            Catch ex As Exception
                ' A missing table in DoesFieldExist also lands here. The copy-back below still
                ' runs after the error.
                DW(ex.ToString)
                MsgBox("There was an error.  Please check the debug log under the Help menu to see what happened")
            End Try
        End If
        Try
            'copy the modified file back to the application path
            'this transfers the database back into the application folder
            Dim appnewfile = Replace(PS.databasepath, "vncscan.mdb", "vncscan.upg.mdb")
            ' This block runs whether the upgrade happened, was declined or failed. The temp copy
            ' always replaces the main file when it exists.
            If File.Exists(PS.databasepath) Then File.Delete(PS.databasepath)
            File.Copy(tmpDatabasePath, PS.databasepath, True)
        Catch ex As Exception
            MsgBox("There was an error copying the upgraded database to production")
        End Try
        ' Restores the caller's debug setting saved at the start.
        ShouldDebug = DevStat
    End Sub
    ''' <summary>
    ''' Returns 0 when the open, the read or the CInt conversion fails, or when tblVer has no rows,
    ''' because ver starts at 0 and every exception is swallowed.
    ''' </summary>
    Public Function DataBaseVer() As Integer
        Dim ver As Integer
        Try
            Dim DbVer As String
            Dim connectionString As String
            DbVer = PS.databasepath
            connectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + DbVer + ";Persist Security Info=False"
            Dim CN As New OleDbConnection(connectionString)
            Dim cmd As New OleDbCommand("SELECT * FROM tblVer", CN)
            Dim result As OleDbDataReader
            With CN
                If .State <> ConnectionState.Open Then .Open()
            End With
            result = cmd.ExecuteReader
            If result.HasRows = True Then
                result.Read()
                'grab the version number ('ver' field, only one row should exist)
                ver = CInt(result(0))
                result.Close()
                CN.Close()
                CN.Dispose()
            End If

        Catch ex As Exception

        End Try
        Return ver
    End Function
    ''' <summary>
    ''' Each ALTER has its own Try, so a column that already exists is logged and the remaining
    ''' steps still run.
    ''' </summary>
    Public Sub Version2Upgrades()
        Try
            Dim cmdstr As String
            Dim connectionString As String
            Dim AllPass As Boolean = True
            Try
                connectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + tmpDatabasePath + ";Persist Security Info=False"

                Dim CN As New OleDbConnection(connectionString)

                'Add Column command
                'Add the win password column as appropriate
                cmdstr = "ALTER TABLE tblGroups ADD COLUMN WindowsPassword TEXT(100)"
                Dim cmd As New OleDbCommand(cmdstr, CN)
                Try
                    CN.Close()
                Catch
                End Try
                Try
                    With CN
                        If .State <> ConnectionState.Open Then .Open()
                    End With
                    cmd.ExecuteNonQuery()
                    CN.Close()
                Catch ex As OleDbException
                    DW(ex.ToString)
                End Try

                'add the background scan status to the table (does not apply to all groups but does not matter what group you check and then you will be aware of it)
                cmdstr = "ALTER TABLE tblComputers ADD COLUMN bgscanning TEXT(100)"
                cmd.CommandText = cmdstr
                Try
                    ' The state check lets the shared command reuse the connection whether or not
                    ' the previous step closed it.
                    With CN
                        If .State <> ConnectionState.Open Then .Open()
                    End With
                    cmd.ExecuteNonQuery()
                Catch ex As OleDbException
                    DW(ex.ToString)
                End Try

                'adds the password encryption column
                cmdstr = "ALTER TABLE tblGroups ADD COLUMN PasswordEnc TEXT(255)"
                cmd.CommandText = cmdstr
                Try
                    With CN
                        If .State <> ConnectionState.Open Then .Open()
                    End With
                    cmd.ExecuteNonQuery()
                    CN.Close()
                Catch ex As OleDbException
                    DW(ex.ToString)
                End Try

                'adds a date added to the tblComputers table if it does not exist
                'primarily added when new computers are imported via CSV
                cmdstr = "ALTER TABLE tblComputers ADD COLUMN DateAdded DateTime"
                cmd.CommandText = cmdstr
                Try
                    With CN
                        If .State <> ConnectionState.Open Then .Open()
                    End With
                    cmd.ExecuteNonQuery()
                    CN.Close()
                Catch ex As OleDbException
                    DW(ex.ToString)
                End Try

                cmd.Dispose()

                ' AllPass is never changed in this method, so ver 2 is written into the temp copy
                ' whenever the connection opens.
                If AllPass = True Then
                    Dim cmd2 As New OleDbCommand("UPDATE tblVer SET [ver] = 2", CN)
                    With CN
                        If .State <> ConnectionState.Open Then .Open()
                    End With
                    Try
                        cmd2.ExecuteNonQuery()
                        CN.Close()
                    Catch
                    End Try
                End If
            Catch ex As Exception
                DW(ex.ToString)
            End Try
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Adds SortRank to the temp copy. A failure, such as the column already existing, is only
    ''' logged, and no version is written.
    ''' </summary>
    Public Sub Version3Upgrades()
        Try
            Dim connectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + tmpDatabasePath + ";Persist Security Info=False"
            Dim CN As New OleDbConnection(connectionString)
            Dim cmdstr As String = "ALTER TABLE tblGroups ADD COLUMN SortRank Long Integer"
            Dim cmd As New OleDbCommand(cmdstr, CN)
            Try
                With CN
                    If .State <> ConnectionState.Open Then .Open()
                End With
                cmd.ExecuteNonQuery()
                CN.Close()
            Catch ex As OleDbException
                DW(ex.ToString)
            End Try
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' rv reflects only the final ALTER: earlier failures set it False, but a success at 442 sets
    ''' it True again.
    ''' </summary>
    Public Function Version4Upgrades() As Boolean
        Dim rv As Boolean = False
        Try
            Dim connectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + tmpDatabasePath + ";Persist Security Info=False"
            Dim CN As New OleDbConnection(connectionString)

            'Adds the FolderParent column to the table tblGroups
            Dim cmdstr As String = "ALTER TABLE tblGroups ADD COLUMN FolderParent TEXT(255)"
            Dim cmd As New OleDbCommand(cmdstr, CN)
            Try
                With CN
                    If .State <> ConnectionState.Open Then .Open()
                End With
                cmd.ExecuteNonQuery()
                CN.Close()
            Catch ex As OleDbException
                DW(ex.ToString)
                rv = False
            End Try

            'adds a column to the table tbl Computers (OSName)
            'Makes the column text (255)
            cmdstr = "ALTER TABLE tblComputers Add COLUMN OSName TEXT(255)"
            cmd.CommandText = cmdstr
            Try
                With CN
                    If .State <> ConnectionState.Open Then .Open()
                End With
                cmd.ExecuteNonQuery()
                CN.Close()
            Catch ex As OleDbException
                DW(ex.ToString)
                rv = False
            End Try

            cmdstr = "ALTER TABLE tblComputers ALTER COLUMN Comments Memo"
            cmd.CommandText = cmdstr

            'Creates a column called OSVer in the table tblComputers
            'and sets the column to text(255)
            cmdstr = "ALTER TABLE tblComputers Add COLUMN OSVer TEXT(255)"
            cmd.CommandText = cmdstr
            'Try to open connection
            Try
                With CN
                    If .State <> ConnectionState.Open Then .Open()
                End With
                'If connection is successful, executes the command
                cmd.ExecuteNonQuery()
                CN.Close()
            Catch ex As OleDbException
                DW(ex.ToString)
                rv = False
            End Try
            'Changes the Comments column to Memo
            cmdstr = "ALTER TABLE tblComputers ALTER COLUMN Comments Memo"
            cmd.CommandText = cmdstr
            Try
                With CN
                    If .State <> ConnectionState.Open Then .Open()
                End With
                cmd.ExecuteNonQuery()
                CN.Close()
            Catch ex As OleDbException
                DW(ex.ToString)
                rv = False
            End Try
            'Changes the Data column of tblMaintenance to Memo
            cmdstr = "ALTER TABLE tblMaintenance ALTER COLUMN [Data] Memo"
            cmd.CommandText = cmdstr
            Try
                With CN
                    If .State <> ConnectionState.Open Then .Open()
                End With
                cmd.ExecuteNonQuery()
                CN.Close()
                rv = True
            Catch ex As OleDbException
                DW(ex.ToString)
                rv = False
            End Try
            ' Through SetDatabaseVer, this writes to PS.databasepath rather than to the temp copy.
            If rv = True Then SetDatabaseVer(4)
        Catch ex As Exception
            DW(ex.ToString)
        End Try
        Return rv
    End Function
    ''' <summary>
    ''' Creates PassBook with only an ID key, then adds four text columns. Each step logs and
    ''' continues on failure, so parts that already exist are skipped.
    ''' </summary>
    Public Sub Version5Upgrades()

        AddTable("PassBook")
        AddColumn("PassBook", "Label", "TEXT(250)")
        AddColumn("PassBook", "UserName", "TEXT(100)")
        AddColumn("PassBook", "Password", "TEXT(100)")
        AddColumn("PassBook", "Type", "TEXT(50)")

    End Sub
    ''' <summary>
    ''' DatabaseInit checks strProgramFiles, the last of these six columns, before recording version
    ''' 6.
    ''' </summary>
    Public Sub Version6Upgrades()
        AddColumn("tblComputers", "strOSVer", "TEXT(50)")
        AddColumn("tblComputers", "strCSDVersion", "TEXT(50)")
        AddColumn("tblComputers", "strOSName", "TEXT(50)")
        AddColumn("tblComputers", "strArc", "TEXT(50)")
        AddColumn("tblComputers", "strUAC", "TEXT(50)")
        AddColumn("tblComputers", "strProgramFiles", "TEXT(50)")
    End Sub
    ''' <summary>
    ''' Returns True only when the ALTER ran. The "]" characters are removed from names so they
    ''' cannot close the brackets early. Type is inserted as given, e.g. ("PassBook", "Label",
    ''' "TEXT(250)") gives ALTER TABLE [PassBook] ADD COLUMN [Label] TEXT(250).
    ''' </summary>
    Private Function AddColumn(ByVal Table As String, ByVal ColumnName As String, ByVal Type As String)
        Dim rv As Boolean = False
        Try
            ' Mode=12 opens the file exclusively, so this fails while any other connection holds
            ' it.
            Dim connectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + tmpDatabasePath + ";Persist Security Info=False;Mode=12"
            Dim CN As New OleDbConnection(connectionString)
            Dim cmdstr As String = "ALTER TABLE [" & Replace(Table, "]", "") & "] ADD COLUMN [" & Replace(ColumnName, "]", "") & "] " & Type
            Dim cmd As New OleDbCommand(cmdstr, CN)
            Try
                CN.Open()
                cmd.ExecuteNonQuery()
                CN.Close()
                rv = True
            Catch ex As OleDbException
                DW(ex.ToString)
                rv = False
                Try
                    'close out connections
                    CN.Close()
                Catch
                End Try
            End Try
        Catch ex As Exception
            DW(ex.ToString)
        End Try
        Return rv
    End Function
    ''' <summary>
    ''' The table starts with only an ID COUNTER primary key. If the table already exists, CREATE
    ''' fails and the error is logged.
    ''' </summary>
    Private Sub AddTable(ByVal TableName As String)
        Try
            Dim connectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + tmpDatabasePath + ";Persist Security Info=False;Mode=12"
            Dim CN As New OleDbConnection(connectionString)
            'Create the minimal table with just a counter field for the PK
            Dim cmdstr As String = "CREATE TABLE [" & Replace(TableName, "]", "") & "] ([ID] COUNTER NOT NULL PRIMARY KEY)"

            Dim cmd As New OleDbCommand(cmdstr, CN)
            Try
                CN.Open()
                cmd.ExecuteNonQuery()
                CN.Close()
            Catch ex As OleDbException
                DW(ex.ToString)
            End Try
        Catch ex As Exception
            DW(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Writes to PS.databasepath, not to the temp copy. With no WHERE clause every tblVer row is
    ''' set, and an empty tblVer is left unchanged.
    ''' </summary>
    Public Sub SetDatabaseVer(ver As Integer)
        'this sets the database version to the given version
        Try
            Dim connectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + PS.databasepath + ";Persist Security Info=False"
            Dim CN As New OleDbConnection(connectionString)

            Dim cmd2 As New OleDbCommand("UPDATE tblVer SET [ver] = " & ver.ToString, CN)
            With CN
                If .State <> ConnectionState.Open Then .Open()
            End With
            Try
                cmd2.ExecuteNonQuery()
                CN.Close()
            Catch

            End Try
        Catch ex As Exception
            DW(ex.ToString)
        End Try
    End Sub
    Public Function DatabaseIsExclusive(ByVal FilePath As String) As Boolean
        DatabaseIsExclusive = False
        Try
            ' Mode=12 is exclusive sharing, so the open fails while anyone else has the temp file
            ' open. A missing file also gives False.
            Dim connectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + tmpDatabasePath + ";Persist Security Info=False;Mode=12"
            Dim CN As New OleDbConnection(connectionString)
            CN.Open()
            CN.Close()
            CN.Dispose()
            DatabaseIsExclusive = True
        Catch ex As Exception
            DatabaseIsExclusive = False
        End Try
    End Function
    ''' <summary>
    ''' In the OLE DB Tables restrictions, index 2 is TABLE_NAME. No type restriction is given, so a
    ''' table of any type matches. Errors are not caught here.
    ''' </summary>
    Public Function DoesTableExist(ByVal tblName As String, ByVal cnnStr As String) As Boolean
        Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + tmpDatabasePath + ";Persist Security Info=False")
        Dim restrict(3) As String
        restrict(2) = tblName
        cn.Open()
        Dim dt As DataTable = cn.GetSchema("Tables", restrict)
        If dt.Rows.Count() = 0 Then
            DoesTableExist = False
        Else
            DoesTableExist = True
        End If
        dt.Dispose()
        cn.Close()
        cn.Dispose()
    End Function
    ''' <summary>
    ''' TOP 1 is enough because the columns come from the result schema, so an empty table still
    ''' reports its fields. A missing table throws to the caller.
    ''' </summary>
    Public Function DoesFieldExist(ByVal tblName As String, ByVal fldName As String) As Boolean
        Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + tmpDatabasePath + ";Persist Security Info=False")
        Dim dt As New DataTable
        Dim cmdstr As String = "Select TOP 1 * from [" & Replace(tblName, "]", "") & "]"
        Dim da As New OleDbDataAdapter(cmdstr, cn)
        da.Fill(dt)
        If dt.Columns.IndexOf(fldName) = -1 Then
            DoesFieldExist = False
        Else
            DoesFieldExist = True
        End If
        dt.Dispose()
        cn.Close()
        cn.Dispose()
    End Function
End Class
