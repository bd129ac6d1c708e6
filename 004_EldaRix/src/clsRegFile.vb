' Reads and writes key/value pairs in an INI-style file through the Win32 private-profile
' functions. The constructor stores a file path, which GetValue and the shorter INIRead overloads
' use, while INIWrite and INIDelete take the path on each call. GetValue reads one key and splits
' a stored "type:value" string into a RegEntry.
Option Explicit On
Option Infer Off

Public Class clsRegFile
    Dim RegFile As String
    Dim FileName As String
    Structure RegEntry
        Dim Value As String
        Dim ValueType As String
    End Structure

    Private Declare Unicode Function WritePrivateProfileString Lib "kernel32" _
         Alias "WritePrivateProfileStringW" (ByVal lpApplicationName _
         As String, ByVal lpKeyName As String, ByVal lpString _
         As String, ByVal lpFileName As String) As Integer
    Private Declare Unicode Function GetPrivateProfileString Lib "kernel32" _
         Alias "GetPrivateProfileStringW" (ByVal lpApplicationName _
         As String, ByVal lpKeyName As String, ByVal lpDefault _
         As String, ByVal lpReturnedString As String, ByVal _
         nSize As Integer, ByVal lpFileName As String) As Integer

    Sub New(ByVal _FileName As String)
        FileName = _FileName
    End Sub
    Function GetSectionNames() As String()

    End Function
    Function GetValues(ByVal SectionName As String) As String(,)

    End Function
    Function SetValue(ByVal SectionName As String, ByVal ValueType As String, ByVal Value As String) As Boolean

    End Function
    Function GetValue(ByVal SectionName As String, ByVal ValueName As String) As RegEntry
        Dim RT As String = INIRead(FileName, SectionName, ValueName, "")
        Dim Ret As RegEntry
        ' The limit of 2 keeps later colons in the value, so "dword:a:b" gives type "dword" and
        ' value "a:b". Text with no colon yields one element and falls to the Else branch.
        Dim V() As String = Split(RT, ":", 2)
        If UBound(V) > 0 Then
            Ret.Value = V(1)
            Ret.ValueType = V(0)
        Else
            Ret.Value = RT
            Ret.ValueType = ""
        End If

        Return Ret
    End Function

    Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As String) As String
        ' The API fills this space-padded buffer and returns the number of characters copied,
        ' which is used to cut off the unused padding.
        Dim strTemp As String = Space(1024)
        Dim Length As Integer = GetPrivateProfileString _
            (SectionName, KeyName, DefaultValue, strTemp, _
             strTemp.Length, INIPath)
        If Length > 0 Then
            Return strTemp.Substring(0, Length)
        Else
            Return ""
        End If
    End Function
    Function INIRead(ByVal SectionName As String, ByVal KeyName As String) As String
        Return INIRead(FileName, SectionName, KeyName, "")
    End Function
    Function INIRead(ByVal SectionName As String) As String
        ' A Nothing key name makes the API return the section's key names, separated by null
        ' characters.
        Return INIRead(FileName, SectionName, Nothing, "")
    End Function
    Function INIRead() As String
        ' A Nothing section name makes the API return all section names, null-separated.
        Return INIRead(FileName, Nothing, Nothing, "")
    End Function
    Sub INIWrite(ByVal INIPath As String, ByVal SectionName As String, _
        ByVal KeyName As String, ByVal TheValue As String)
        WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)
    End Sub
    Sub INIDelete(ByVal INIPath As String, ByVal SectionName As String, _
ByVal KeyName As String)
        ' Passing Nothing as the string removes the key.
        WritePrivateProfileString(SectionName, KeyName, Nothing, INIPath)
    End Sub
    Sub INIDelete(ByVal INIPath As String, ByVal SectionName As String)
        ' Passing Nothing as the key name removes the whole section.
        WritePrivateProfileString(SectionName, Nothing, Nothing, INIPath)
    End Sub
End Class
