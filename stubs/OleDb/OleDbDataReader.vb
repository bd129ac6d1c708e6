' Jet stand-in (System.Data.OleDb for the Microsoft Jet 4.0 provider): a forward-only reader over
' the rows OleDbCommand.ExecuteReader has already read from the SQLite database.
Namespace Global.System.Data.OleDb

    Friend Class OleDbDataReader
        Implements IDisposable

        Friend ReadOnly Names As String()
        Friend ReadOnly Types As Type()
        Friend ReadOnly Rows As List(Of Object())
        Private _Position As Integer = -1
        Private _Closed As Boolean

        Friend Sub New(ByVal names As String(), ByVal types As Type(), ByVal rows As List(Of Object()))
            Me.Names = names
            Me.Types = types
            Me.Rows = rows
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Rows.Count > 0
            End Get
        End Property

        Public ReadOnly Property FieldCount As Integer
            Get
                Return Names.Length
            End Get
        End Property

        ''' <summary>-1, as OleDb reports for a SELECT.</summary>
        Public ReadOnly Property RecordsAffected As Integer
            Get
                Return -1
            End Get
        End Property

        Public Function Read() As Boolean
            If _Closed Then Throw New InvalidOperationException("Invalid attempt to call Read when reader is closed.")
            If _Position < Rows.Count Then _Position += 1
            Return _Position < Rows.Count
        End Function

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                If _Closed OrElse _Position < 0 OrElse _Position >= Rows.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
                Return Rows(_Position)(ordinal)
            End Get
        End Property

        ''' <summary>Column names match without regard to case; an unknown one is an IndexOutOfRangeException.</summary>
        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                For i As Integer = 0 To Names.Length - 1
                    If String.Equals(Names(i), name, StringComparison.OrdinalIgnoreCase) Then Return Item(i)
                Next
                Throw New IndexOutOfRangeException(name)
            End Get
        End Property

        Public Sub Close()
            _Closed = True
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Friend Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        ''' <summary>Adds the rows as a table named "Table".</summary>
        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Dim dt As New DataTable("Table")
            Dim n As Integer = Fill(dt)
            dataSet.Tables.Add(dt)
            Return n
        End Function

        ''' <summary>
        ''' Opens the connection when it is closed and closes it again afterwards, as OleDb does.
        ''' A column takes the type SQLite reports when every value has it, else Object.
        ''' </summary>
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim cn As OleDbConnection = SelectCommand.Connection
            Dim opened As Boolean = cn IsNot Nothing AndAlso cn.State = ConnectionState.Closed
            If opened Then cn.Open()
            Try
                Dim rdr As OleDbDataReader = SelectCommand.ExecuteReader()
                For i As Integer = 0 To rdr.FieldCount - 1
                    If Not dataTable.Columns.Contains(rdr.Names(i)) Then
                        Dim t As Type = If(rdr.Types(i), GetType(Object))
                        For Each row As Object() In rdr.Rows
                            If row(i) IsNot Nothing AndAlso Not TypeOf row(i) Is DBNull AndAlso row(i).GetType() IsNot t Then t = GetType(Object)
                        Next
                        dataTable.Columns.Add(rdr.Names(i), t)
                    End If
                Next
                dataTable.BeginLoadData()
                For Each row As Object() In rdr.Rows
                    Dim r As DataRow = dataTable.NewRow()
                    For i As Integer = 0 To rdr.FieldCount - 1
                        r(rdr.Names(i)) = row(i)
                    Next
                    dataTable.Rows.Add(r)
                Next
                dataTable.EndLoadData()
                Return rdr.Rows.Count
            Finally
                If opened Then cn.Close()
            End Try
        End Function
    End Class

End Namespace
