' Jet stand-in (System.Data.OleDb for the Microsoft Jet 4.0 provider): the error the program
' catches. SQLite errors and Jet-only failures (missing file, missing parameter value) raise it.
Namespace Global.System.Data.OleDb

    Friend NotInheritable Class OleDbException
        Inherits Runtime.InteropServices.ExternalException

        Friend Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

End Namespace
