' WMI stand-in (System.Management): a WQL query of the forms the program writes,
' "SELECT <properties> FROM <class>" with an optional "WHERE <property> = <value>" or several of
' them joined by OR (the value quoted with ' or bare). Property names and values compare without
' regard to case, as WMI compares them.
Imports System.Text.RegularExpressions

Namespace Global.System.Management

    Friend Class ObjectQuery
        Private ReadOnly QueryString As String

        Public Sub New(ByVal query As String)
            QueryString = query
        End Sub

        ''' <summary>The class the query reads.</summary>
        Friend ReadOnly Property ClassName As String
            Get
                Return Parsed.Groups(1).Value
            End Get
        End Property

        ''' <summary>True when the object meets the WHERE clause (or there is none).</summary>
        Friend Function Matches(ByVal o As ManagementBaseObject) As Boolean
            Dim where As String = Parsed.Groups(2).Value
            If where = "" Then Return True
            For Each term As String In Regex.Split(where, "\s+OR\s+", RegexOptions.IgnoreCase)
                Dim m As Match = Regex.Match(term, "^\s*(\w+)\s*=\s*(?:'([^']*)'|(\S+))\s*$")
                If Not m.Success Then Throw New NotSupportedException("Invalid query: WHERE " & where)
                Dim value As Object = o(m.Groups(1).Value)
                If TypeOf value Is Boolean Then value = If(CBool(value), "1", "0")
                If String.Equals(CStr(value), m.Groups(2).Value & m.Groups(3).Value, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        Private ReadOnly Property Parsed As Match
            Get
                Dim m As Match = Regex.Match(QueryString, "^\s*SELECT\s+.+?\s+FROM\s+(\w+)(?:\s+WHERE\s+(.+?))?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                If Not m.Success Then Throw New NotSupportedException("Invalid query: " & QueryString)
                Return m
            End Get
        End Property
    End Class

    Friend Class SelectQuery
        Inherits ObjectQuery

        Public Sub New(ByVal queryOrClassName As String)
            MyBase.New(queryOrClassName)
        End Sub
    End Class

End Namespace
