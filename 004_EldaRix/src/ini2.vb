''' <summary>
''' Reads and writes INI files in managed code, with the rules of the Windows profile functions:
''' section and key names match without regard to case, a value is trimmed and loses one pair of
''' enclosing quotes, and a missing file, section or key reads as the default.
''' </summary>
Module ini2

    Private ReadOnly IniLock As New Object
    ' The system's ANSI code page, as the profile functions write; where the default is UTF-8 (Mono),
    ' UTF-8 without a byte-order mark, which would spoil the first line for other readers.
    Private ReadOnly IniEncoding As System.Text.Encoding = If(System.Text.Encoding.Default.GetPreamble.Length > 0, New System.Text.UTF8Encoding(False), System.Text.Encoding.Default)

    Private Function IsSection(ByVal Line As String, ByVal Section As String) As Boolean
        Return String.Equals(Line.Substring(1, Line.Length - 2).Trim, Section, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function IsKey(ByVal Line As String, ByVal Key As String) As Boolean
        Dim i As Integer = Line.IndexOf("="c)
        Return i > 0 AndAlso String.Equals(Line.Substring(0, i).Trim, Key, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function IsHeader(ByVal Line As String) As Boolean
        Return Line.StartsWith("[") AndAlso Line.EndsWith("]")
    End Function

    Public Function INIRead(ByVal FileName As String, ByVal Section As String, ByVal Key As String, ByVal DefaultValue As String) As String
        Try
            SyncLock IniLock
                If Not IO.File.Exists(FileName) Then Return DefaultValue
                Dim InSection As Boolean = False
                For Each Line As String In IO.File.ReadAllLines(FileName, IniEncoding)
                    Dim t As String = Line.Trim
                    If IsHeader(t) Then
                        InSection = IsSection(t, Section)
                    ElseIf InSection AndAlso IsKey(t, Key) Then
                        Dim v As String = t.Substring(t.IndexOf("="c) + 1).Trim
                        If v.Length > 1 AndAlso v.StartsWith("""") AndAlso v.EndsWith("""") Then v = v.Substring(1, v.Length - 2)
                        Return v
                    End If
                Next
            End SyncLock
        Catch ex As Exception
            DW("INIRead " & FileName & ": " & ex.Message)
        End Try
        Return DefaultValue
    End Function

    ''' <summary>
    ''' Replaces Key's line in [Section], or adds it after the section's last line, or adds the
    ''' section at the end of the file.
    ''' </summary>
    Public Sub INIWrite(ByVal FileName As String, ByVal Section As String, ByVal Key As String, ByVal Value As String)
        Try
            SyncLock IniLock
                Dim Lines As New List(Of String)
                If IO.File.Exists(FileName) Then Lines.AddRange(IO.File.ReadAllLines(FileName, IniEncoding))
                Dim NewLine As String = Key & "=" & Value
                Dim SectionAt As Integer = -1, InsertAt As Integer = -1, Found As Boolean = False
                For i As Integer = 0 To Lines.Count - 1
                    Dim t As String = Lines(i).Trim
                    If IsHeader(t) Then
                        If SectionAt >= 0 Then Exit For
                        If IsSection(t, Section) Then SectionAt = i : InsertAt = i + 1
                    ElseIf SectionAt >= 0 AndAlso t <> "" Then
                        InsertAt = i + 1
                        If IsKey(t, Key) Then
                            Lines(i) = NewLine
                            Found = True
                            Exit For
                        End If
                    End If
                Next
                If Not Found Then
                    If SectionAt < 0 Then
                        Lines.Add("[" & Section & "]")
                        InsertAt = Lines.Count
                    End If
                    Lines.Insert(InsertAt, NewLine)
                End If
                IO.File.WriteAllLines(FileName, Lines.ToArray, IniEncoding)
            End SyncLock
        Catch ex As Exception
            DW("INIWrite " & FileName & ": " & ex.Message)
        End Try
    End Sub

End Module
