' Jet stand-in (System.Data.OleDb for the Microsoft Jet 4.0 provider): Mono's OleDb cannot be
' constructed, so this connection opens the file named by "Data Source=" with Mono.Data.Sqlite.
' One lock (Gate) serialises every open, close and statement, so the UI thread and the
' background scanner can share a connection.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Class OleDbConnection
        Implements IDisposable

        Friend Shared ReadOnly Gate As New Object
        Private _ConnectionString As String = ""
        Friend Db As SqliteConnection

        Public Event StateChange As StateChangeEventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            _ConnectionString = connectionString
        End Sub

        Public Property ConnectionString As String
            Get
                Return _ConnectionString
            End Get
            Set(ByVal value As String)
                _ConnectionString = value
            End Set
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                If Db Is Nothing Then Return ConnectionState.Closed
                Return ConnectionState.Open
            End Get
        End Property

        ''' <summary>
        ''' Opens the Jet file as a SQLite database. A missing file is an OleDbException, as Jet's
        ''' "Could not find file". Opening an open connection does nothing, so two threads that both
        ''' saw it closed do not fail.
        ''' </summary>
        Public Sub Open()
            Dim path As String = DataSource()
            SyncLock Gate
                If Db IsNot Nothing Then Return
                Dim builder As New SqliteConnectionStringBuilder
                builder.DataSource = path
                builder.FailIfMissing = True
                Dim cn As New SqliteConnection(builder.ConnectionString)
                Try
                    cn.Open()
                Catch ex As Exception
                    cn.Dispose()
                    Throw New OleDbException("Could not find file '" & path & "'.", ex)
                End Try
                Db = cn
            End SyncLock
            RaiseEvent StateChange(Me, New StateChangeEventArgs(ConnectionState.Closed, ConnectionState.Open))
        End Sub

        Public Sub Close()
            SyncLock Gate
                If Db Is Nothing Then Return
                Db.Dispose()
                Db = Nothing
            End SyncLock
            RaiseEvent StateChange(Me, New StateChangeEventArgs(ConnectionState.Open, ConnectionState.Closed))
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ''' <summary>
        ''' The "Tables" collection: one row per user table, restricted by TABLE_NAME (index 2) when
        ''' given.
        ''' </summary>
        Public Function GetSchema(ByVal collectionName As String, ByVal restrictionValues As String()) As DataTable
            Dim dt As New DataTable("Tables")
            For Each col As String In New String() {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}
                dt.Columns.Add(col, GetType(String))
            Next
            Dim name As String = Nothing
            If restrictionValues IsNot Nothing AndAlso restrictionValues.Length > 2 Then name = restrictionValues(2)
            Dim cmd As New OleDbCommand("SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%' AND (? IS NULL OR name = ? COLLATE NOCASE)", Me)
            cmd.Parameters.AddWithValue("?", If(name, CObj(DBNull.Value)))
            cmd.Parameters.AddWithValue("?", If(name, CObj(DBNull.Value)))
            Dim rdr As OleDbDataReader = cmd.ExecuteReader()
            While rdr.Read()
                dt.Rows.Add(Nothing, Nothing, rdr(0), "TABLE")
            End While
            Return dt
        End Function

        ''' <summary>
        ''' The file named by "Data Source=" in the Jet connection string, with the Windows
        ''' separators turned into this system's.
        ''' </summary>
        Private Function DataSource() As String
            For Each part As String In If(_ConnectionString, "").Split(";"c)
                Dim eq As Integer = part.IndexOf("="c)
                If eq > 0 AndAlso String.Equals(part.Substring(0, eq).Trim(), "Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Return part.Substring(eq + 1).Trim().Trim(""""c).Replace("\"c, IO.Path.DirectorySeparatorChar)
                End If
            Next
            Return ""
        End Function
    End Class

End Namespace
