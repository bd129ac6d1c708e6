' Jet stand-in (System.Data.OleDb for the Microsoft Jet 4.0 provider): parameters and their
' collection. Names are labels only; OleDbCommand binds them by position.
Namespace Global.System.Data.OleDb

    Friend Enum OleDbType
        VarChar = 200
    End Enum

    Friend Class OleDbParameter
        Public Property ParameterName As String
        Public Property IsNullable As Boolean
        Public Property Value As Object
        Public Property SourceColumnNullMapping As Boolean
        Public Property OleDbType As OleDbType
    End Class

    Friend Class OleDbParameterCollection
        Friend ReadOnly Items As New List(Of OleDbParameter)

        Public Function Add(ByVal value As OleDbParameter) As OleDbParameter
            Items.Add(value)
            Return value
        End Function

        Public Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType) As OleDbParameter
            Return Add(New OleDbParameter With {.ParameterName = parameterName, .OleDbType = oleDbType})
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter With {.ParameterName = parameterName, .Value = value})
        End Function
    End Class

End Namespace
