' WMI stand-in (System.Management, the client of Windows Management Instrumentation): the scope
' names the computer whose root\cimv2 is asked ("\\host\root\cimv2"). The credentials go
' unused: the computer that answers is this machine (Cimv2.vb).
Namespace Global.System.Management

    Friend Class ConnectionOptions
        Public Property Username As String
        Public Property Password As String
    End Class

    Friend Class ManagementPath
        Public Property Path As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal path As String)
            Me.Path = path
        End Sub
    End Class

    Friend Class ManagementScope
        Friend ReadOnly Path As ManagementPath

        Public Sub New(ByVal path As String)
            Me.New(New ManagementPath(path))
        End Sub

        Public Sub New(ByVal path As String, ByVal options As ConnectionOptions)
            Me.New(New ManagementPath(path))
        End Sub

        Public Sub New(ByVal path As ManagementPath)
            Me.Path = path
        End Sub

        ''' <summary>The computer named by "\\host\namespace" ("." when none is named).</summary>
        Friend ReadOnly Property Host As String
            Get
                Dim p As String = Path.Path
                If Not p.StartsWith("\\") Then Return "."
                p = p.Substring(2)
                Return If(p.Contains("\"), p.Substring(0, p.IndexOf("\"c)), p)
            End Get
        End Property
    End Class

End Namespace
