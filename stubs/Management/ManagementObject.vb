' WMI stand-in (System.Management): an instance of a WMI class with its properties (by name, in
' any case) and its methods, which Cimv2 carries out on this machine; ManagementClass gives the
' in-parameters of a static method (Win32_Process.Create) and invokes it.
Namespace Global.System.Management

    Friend Class ManagementBaseObject
        Friend ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Friend ClassName As String

        Public Default Property Item(ByVal propertyName As String) As Object
            Get
                If Not Values.ContainsKey(propertyName) Then Throw New NotSupportedException("Not found: " & ClassName & "." & propertyName)
                Return Values(propertyName)
            End Get
            Set(ByVal value As Object)
                Values(propertyName) = value
            End Set
        End Property

        Public ReadOnly Property Properties As PropertyDataCollection
            Get
                Return New PropertyDataCollection(Me)
            End Get
        End Property
    End Class

    Friend Class PropertyDataCollection
        Private ReadOnly Owner As ManagementBaseObject

        Friend Sub New(ByVal owner As ManagementBaseObject)
            Me.Owner = owner
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As PropertyData
            Get
                Return New PropertyData With {.Value = Owner(propertyName)}
            End Get
        End Property
    End Class

    Friend Class PropertyData
        Public Property Value As Object
    End Class

    Friend Class ManagementObject
        Inherits ManagementBaseObject

        Friend Scope As ManagementScope

        ''' <summary>Runs the method; its out-parameters are written back into args, as WMI does.</summary>
        Public Function InvokeMethod(ByVal methodName As String, ByVal args As Object()) As Object
            Return Cimv2.Invoke(Me, methodName, args)
        End Function
    End Class

    Friend Class ManagementClass
        Inherits ManagementObject

        Public Sub New(ByVal scope As ManagementScope, ByVal path As ManagementPath, ByVal options As Object)
            Me.Scope = scope
            ClassName = path.Path.Substring(path.Path.IndexOf(":"c) + 1)
        End Sub

        Public Function GetMethodParameters(ByVal methodName As String) As ManagementBaseObject
            Return New ManagementBaseObject With {.ClassName = ClassName & "." & methodName}
        End Function

        Public Overloads Function InvokeMethod(ByVal methodName As String, ByVal inParameters As ManagementBaseObject, ByVal options As Object) As ManagementBaseObject
            Return Cimv2.Invoke(Me, methodName, inParameters)
        End Function
    End Class

End Namespace
