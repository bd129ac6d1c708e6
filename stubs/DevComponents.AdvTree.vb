' Stand-in for the DevComponents DotNetBar AdvTree (namespace DevComponents.AdvTree).
' It only holds what the code uses: ColumnHeader, which frmMain declares and never uses.
Imports System.ComponentModel

Namespace DevComponents.AdvTree

    Public Class ColumnHeader
        Inherits Component
    End Class

End Namespace
