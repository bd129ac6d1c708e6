' Jet stand-in (System.Data.OleDb for the Microsoft Jet 4.0 provider): a command rewrites the Jet
' forms the program uses (DELETE * FROM, SELECT TOP n, ? and @name placeholders) for SQLite and
' runs them on the connection's Mono.Data.Sqlite database. Parameters are bound by position in
' the order they were added, whatever their names, as Jet binds them.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Class OleDbCommand
        Implements IDisposable

        Private _Parameters As New OleDbParameterCollection
        Public Property CommandText As String
        Public Property Connection As OleDbConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _Parameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Dim affected As Integer
            Run(Sub(cmd As SqliteCommand) affected = cmd.ExecuteNonQuery(), "ExecuteNonQuery")
            Return affected
        End Function

        ''' <summary>
        ''' The rows are read at once under the lock, so the returned reader holds no statement
        ''' open and needs no Close before the next command on the same connection.
        ''' </summary>
        Public Function ExecuteReader() As OleDbDataReader
            Dim result As OleDbDataReader = Nothing
            Run(Sub(cmd As SqliteCommand)
                    Using rdr As SqliteDataReader = cmd.ExecuteReader()
                        Dim names(rdr.FieldCount - 1) As String
                        Dim types(rdr.FieldCount - 1) As Type
                        For i As Integer = 0 To rdr.FieldCount - 1
                            names(i) = rdr.GetName(i)
                            Try
                                types(i) = rdr.GetFieldType(i)
                            Catch
                                types(i) = GetType(Object)
                            End Try
                        Next
                        Dim rows As New List(Of Object())
                        While rdr.Read()
                            Dim row(rdr.FieldCount - 1) As Object
                            rdr.GetValues(row)
                            rows.Add(row)
                        End While
                        result = New OleDbDataReader(names, types, rows)
                    End Using
                End Sub, "ExecuteReader")
            Return result
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Private Sub Run(ByVal work As Action(Of SqliteCommand), ByVal method As String)
            If Connection Is Nothing Then Throw New InvalidOperationException(method & ": Connection property has not been initialized.")
            Dim count As Integer
            Dim sql As String = ToSqlite(If(CommandText, ""), count)
            Dim values As List(Of OleDbParameter) = _Parameters.Items
            SyncLock OleDbConnection.Gate
                If Connection.Db Is Nothing Then Throw New InvalidOperationException(method & " requires an open and available Connection. The connection's current state is closed.")
                If values.Count < count Then Throw New OleDbException("No value given for one or more required parameters.", Nothing)
                Try
                    Using cmd As New SqliteCommand(sql, Connection.Db)
                        For i As Integer = 0 To count - 1
                            cmd.Parameters.AddWithValue("@p" & i, ToSqliteValue(values(i).Value))
                        Next
                        work(cmd)
                    End Using
                Catch ex As Common.DbException
                    Throw New OleDbException(ex.Message, ex)
                End Try
            End SyncLock
        End Sub

        ''' <summary>
        ''' Jet SQL to SQLite: every ? and @name outside quotes and brackets becomes @p0, @p1, ... in
        ''' order; DELETE * FROM loses its star; SELECT TOP n becomes a LIMIT n.
        ''' </summary>
        Friend Shared Function ToSqlite(ByVal jet As String, ByRef count As Integer) As String
            Dim sb As New Text.StringBuilder
            count = 0
            Dim i As Integer = 0
            While i < jet.Length
                Dim c As Char = jet(i)
                If c = "'"c OrElse c = "["c Then
                    Dim close As Char = If(c = "'"c, "'"c, "]"c)
                    Dim j As Integer = i + 1
                    While j < jet.Length
                        If jet(j) = close Then
                            If close = "'"c AndAlso j + 1 < jet.Length AndAlso jet(j + 1) = "'"c Then
                                j += 1
                            Else
                                Exit While
                            End If
                        End If
                        j += 1
                    End While
                    j = Math.Min(j, jet.Length - 1)
                    sb.Append(jet, i, j - i + 1)
                    i = j + 1
                ElseIf c = "?"c OrElse (c = "@"c AndAlso i + 1 < jet.Length AndAlso (Char.IsLetterOrDigit(jet(i + 1)) OrElse jet(i + 1) = "_"c)) Then
                    i += 1
                    If c = "@"c Then
                        While i < jet.Length AndAlso (Char.IsLetterOrDigit(jet(i)) OrElse jet(i) = "_"c)
                            i += 1
                        End While
                    End If
                    sb.Append("@p").Append(count)
                    count += 1
                Else
                    sb.Append(c)
                    i += 1
                End If
            End While
            Dim sql As String = sb.ToString().Trim().TrimEnd(";"c)
            sql = Regex.Replace(sql, "^DELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
            Dim top As Match = Regex.Match(sql, "^SELECT\s+TOP\s+(\d+)\s+(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If top.Success Then sql = "SELECT " & top.Groups(2).Value & " LIMIT " & top.Groups(1).Value
            Return sql
        End Function

        ''' <summary>
        ''' Values as Jet stores them in the program's text columns: Nothing as NULL, booleans as
        ''' True/False, whole numbers (Val gives a Double) without a decimal part.
        ''' </summary>
        Private Shared Function ToSqliteValue(ByVal v As Object) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If TypeOf v Is Boolean Then Return If(CBool(v), "True", "False")
            If TypeOf v Is Date Then Return CDate(v).ToString()
            If TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Decimal Then
                Dim d As Double = CDbl(v)
                If d = Math.Floor(d) AndAlso Math.Abs(d) < 1.0E+15 Then Return CLng(d)
            End If
            Return v
        End Function
    End Class

End Namespace
