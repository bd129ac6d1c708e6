' WMI stand-in (System.Management): the searcher runs its query on the scope's computer each
' time Get is called, over the instances Cimv2 computes from this machine.
Namespace Global.System.Management

    Friend Class ManagementObjectSearcher
        Private ReadOnly Scope As ManagementScope
        Private ReadOnly Query As ObjectQuery

        Public Sub New(ByVal scope As ManagementScope, ByVal query As ObjectQuery)
            Me.Scope = scope
            Me.Query = query
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim found As New ManagementObjectCollection
            For Each o As ManagementObject In Cimv2.Instances(Scope, Query.ClassName)
                If Query.Matches(o) Then found.Items.Add(o)
            Next
            Return found
        End Function
    End Class

    Friend Class ManagementObjectCollection
        Implements IEnumerable

        Friend ReadOnly Items As New List(Of ManagementObject)

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

End Namespace
