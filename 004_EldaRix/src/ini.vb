''' <summary>
''' INI helpers in the order their callers pass the arguments (the viewer's .tmp files, ultravnc.ini,
''' boot.ini), done by ini2's managed reader and writer, plus the system drive root and two hidden
''' values of the key check.
''' </summary>
Module ini

    ''' <summary>
    ''' Hidden values of the key check: declared empty, nothing decoded.
    ''' </summary>
    Public rad As String = ""
    Public d1 As String = ""

    ''' <summary>
    ''' The system drive root with a trailing backslash, e.g. "C:\". Where there are no drive
    ''' letters, the root of the program's own path.
    ''' </summary>
    Public ReadOnly Property RootDrive As String
        Get
            Dim d As String = Environment.GetEnvironmentVariable("SystemDrive")
            If d = "" Then d = IO.Path.GetPathRoot(Application.StartupPath)
            Return d.TrimEnd("\"c, "/"c) & "\"
        End Get
    End Property

    ''' <summary>
    ''' Writes Key=Value under [Section] of FileName, creating file, section or key as needed.
    ''' </summary>
    Public Sub AddToINI(ByVal Section As String, ByVal Key As String, ByVal Value As String, ByVal FileName As String)
        ini2.INIWrite(FileName, Section, Key, Value)
    End Sub

    ''' <summary>
    ''' Reads Key under [Section]; key first, as its caller asks for "default" in [boot loader].
    ''' </summary>
    Public Function GetFromINI(ByVal Key As String, ByVal Section As String, ByVal DefaultValue As String, ByVal FileName As String) As String
        Return ini2.INIRead(FileName, Section, Key, DefaultValue)
    End Function

End Module
