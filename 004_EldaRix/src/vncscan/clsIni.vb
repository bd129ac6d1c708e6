Imports System.IO

Namespace vncscan
''' <summary>
''' Reads, changes and saves one INI file (for example boot.ini). The lines are kept as read, so
''' Save writes back everything that was not changed as it was. Key comes before section in every
''' call: getValue("default", "boot loader") reads default= from [boot loader]. Section and key
''' names match without regard to case. With AutoSave set, every ChangeValue writes the file at
''' once.
''' </summary>
Public Class clsIni
    Private FileName As String
    Private AutoSave As Boolean
    Private Lines As New List(Of String)

    Public Sub New(ByVal File As String, ByVal AutoSave As Boolean)
        FileName = File
        Me.AutoSave = AutoSave
        If IO.File.Exists(File) Then
            Lines.AddRange(IO.File.ReadAllLines(File, System.Text.Encoding.Default))
        End If
    End Sub

    ''' <summary>
    ''' The text after the first "=" of the key's line, or "" when the section or key is missing.
    ''' </summary>
    Public Function getValue(ByVal Key As String, ByVal Section As String) As String
        Dim i As Integer = FindKey(Key, Section)
        If i < 0 Then Return ""
        Return Trim(Mid(Lines(i), InStr(Lines(i), "=") + 1))
    End Function

    ''' <summary>
    ''' Replaces the key's value; a missing key is added at the end of its section, a missing
    ''' section at the end of the file.
    ''' </summary>
    Public Sub ChangeValue(ByVal Key As String, ByVal Section As String, ByVal Value As String)
        Dim i As Integer = FindKey(Key, Section)
        If i >= 0 Then
            Lines(i) = Left(Lines(i), InStr(Lines(i), "=")) & Value
        Else
            Dim s As Integer = FindSection(Section)
            If s < 0 Then
                Lines.Add("[" & Section & "]")
                Lines.Add(Key & "=" & Value)
            Else
                ' After the section's last non-blank line.
                Dim Last As Integer = s
                For n As Integer = s + 1 To Lines.Count - 1
                    If Trim(Lines(n)).StartsWith("[") Then Exit For
                    If Trim(Lines(n)) <> "" Then Last = n
                Next
                Lines.Insert(Last + 1, Key & "=" & Value)
            End If
        End If
        If AutoSave Then Save(FileName)
    End Sub

    Public Sub Save(ByVal File As String)
        IO.File.WriteAllText(File, String.Join(vbCrLf, Lines.ToArray) & vbCrLf, System.Text.Encoding.Default)
    End Sub

    Private Function FindSection(ByVal Section As String) As Integer
        For n As Integer = 0 To Lines.Count - 1
            If LCase(Trim(Lines(n))) = "[" & LCase(Trim(Section)) & "]" Then Return n
        Next
        Return -1
    End Function

    Private Function FindKey(ByVal Key As String, ByVal Section As String) As Integer
        Dim s As Integer = FindSection(Section)
        If s < 0 Then Return -1
        For n As Integer = s + 1 To Lines.Count - 1
            Dim l As String = Trim(Lines(n))
            If l.StartsWith("[") Then Exit For
            If InStr(l, "=") > 0 AndAlso LCase(Trim(Left(l, InStr(l, "=") - 1))) = LCase(Trim(Key)) Then Return n
        Next
        Return -1
    End Function
End Class
End Namespace
