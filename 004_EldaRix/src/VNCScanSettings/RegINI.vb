' Reads and edits a regini-style text file, where section headers are lines containing "\registry"
' and entries are indented "name = value" lines. Each lookup or write first rewrites the file in
' place into INI form, with bracketed headers and "name=value" lines. It then hands the file to
' ini2 for the read or write and rewrites it back, so the two conversions run as a pair around
' every ini2 call. Password values come from running an external encoder, converting its captured
' output the same way and reading one key back from it.
Imports System.IO
Namespace VNCScanSettings
Public Class RegINI
    Private MyfileName As String
    Private SectionCount As String
    Public Structure Sections
        Public SectionName As String
        Public Values(,) As String  '2 column values first column name , second value
    End Structure

    ''' <summary>
    ''' Counts header lines; any read error is swallowed and leaves the count at zero.
    ''' </summary>
    Public Sub New(ByVal FileName As String)
        'Open the file.
        MyfileName = FileName
        'Get the count of sections
        SectionCount = 0
        Try
            Dim objReader As New StreamReader(MyfileName)
            ' Reading stops when the underlying stream's position reaches its length.
            Do While objReader.BaseStream.Position < objReader.BaseStream.Length
                Dim sLine As String = objReader.ReadLine()
                If InStr(sLine, "\registry", CompareMethod.Binary) Then   'Get the count of sections first
                    SectionCount += 1
                End If
            Loop
            objReader.Close()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns the raw header lines in file order, without brackets; an unreadable file yields an
    ''' empty list.
    ''' </summary>
    Public Function GetSections() As ArrayList
        Dim ReturnArray As New ArrayList
        Try
            Dim objReader As New StreamReader(MyfileName)
            Do While objReader.BaseStream.Position < objReader.BaseStream.Length
                Dim sLine As String = objReader.ReadLine()
                If InStr(sLine, "\registry", CompareMethod.Binary) Then   'Collect the section names
                    ReturnArray.Add(sLine)
                End If
            Loop
            objReader.Close()
        Catch ex As Exception
        End Try
        Return ReturnArray
    End Function

    ''' <summary>
    ''' The file is converted even for a read; if ini2 throws, ConvertToRegini is skipped and the
    ''' file stays in INI form.
    ''' </summary>
    Public Function GetSetting(ByVal Section As String, ByVal Setting As String) As String
        ' Return the setting.   
        'Convert it to ini
        ConvertToini(MyfileName)
        Dim ReturnValue As String = ini2.INIRead(MyfileName, Section, Setting, "")
        'convert it back to regini
        ConvertToRegini(MyfileName)
        Return ReturnValue
    End Function

    ''' <summary>
    ''' Type picks a prefix, compared case-insensitively: Type "DWORD" with Value "1" writes
    ''' "REG_DWORD 1"; "password" replaces the value with the encoder result; any other type is
    ''' written unchanged.
    ''' </summary>
    Public Sub WriteSetting(ByVal section As String, ByVal setting As String, ByVal Value As String, ByVal Type As String)

        'first convert insert to ini
        ConvertToini(MyfileName)
        Select Case LCase(Type)
            Case "binary"
                Value = "REG_BINARY " & Value
            Case "dword"
                Value = "REG_DWORD " & Value
            Case "string"
                'no need to convert
            Case "password"
                Value = RegIniPass(Value)
            Case Else
                'no need to convert
        End Select
        'Write it
        ini2.INIWrite(MyfileName, section, setting, Value)
        'convert back to regini
        ConvertToRegini(MyfileName)

    End Sub

    ''' <summary>
    ''' Runs vncenc.exe from the utils folder beside Module1.PS.PushPath with the password as its
    ''' argument and saves its standard output to tmp.ini in the startup folder. It then reads the
    ''' Password key of the fixed winvnc3 default section from that file.
    ''' </summary>
    Private Function RegIniPass(ByVal Password As String) As String 'Use vncenc.exe to get the reg ini pass
        Dim temp As String = Application.StartupPath & "\tmp.ini"
        Dim RegIniStrPW As String
        Dim cmdStr As String
        cmdStr = Path.GetDirectoryName(Module1.PS.PushPath) & "\utils\vncenc.exe"

        'run it without a shell and write its output to the temp file
        Dim psi As New ProcessStartInfo(cmdStr, Password)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.CreateNoWindow = True
        Using proc As Process = Process.Start(psi)
            Dim objWriter As New System.IO.StreamWriter(temp)
            ' Output is read to the end before WaitForExit, so a full output pipe cannot stall the
            ' child process.
            objWriter.Write(proc.StandardOutput.ReadToEnd())
            objWriter.Close()
            proc.WaitForExit()
        End Using
        ' convert it to REG ini (temp) file
        ConvertToini(temp)
        'read it back
        RegIniStrPW = ini2.INIRead(temp, "\registry\machine\software\orl\winvnc3\default", "Password", "")
        ' Delete failures are ignored, so a leftover tmp.ini can remain.
        Try
            File.Delete(temp)
        Catch ex As Exception
        End Try

        Return RegIniStrPW
    End Function
    ''' <summary>
    ''' Header lines are wrapped in brackets; every other line is trimmed and " = " becomes "=", so
    ''' "    Port = 5900" becomes "Port=5900". The TextBox is used only to split the text into
    ''' lines.
    ''' </summary>
    Public Sub ConvertToini(ByVal FileName As String)
        Dim objReader As New StreamReader(FileName)
        Dim i As Integer
        Dim strText As New TextBox
        strText.Text = objReader.ReadToEnd
        objReader.Close()
        Dim ConvertedText As String  'Used to hold the converted text
        For i = 0 To strText.Lines.Length - 1
            Dim Temp As String = strText.Lines(i)
            If InStr(Temp, "\registry") Then
                Temp = "[" & Temp & "]"
            Else
                Temp = Trim(Temp)
                Temp = Replace(Temp, " = ", "=")
            End If

            ConvertedText &= Temp & ControlChars.CrLf
        Next

        Try
            ' Writing to a .tmp sibling before replacing the original means a failed write leaves
            ' the original file untouched.
            Dim objWriter As New System.IO.StreamWriter(FileName & ".tmp")
            objWriter.Write(ConvertedText)
            objWriter.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Try
            File.Delete(FileName)
            File.Move(FileName & ".tmp", FileName)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Reverses ConvertToini: header lines lose their brackets, and every other line, blank ones
    ''' included, is indented by four spaces with "=" widened to " = ", so "Port=5900" becomes "
    ''' Port = 5900".
    ''' </summary>
    Public Sub ConvertToRegini(ByVal FileName As String)
        Dim objReader As New StreamReader(FileName)
        Dim i As Integer
        Dim strText As New TextBox
        strText.Text = objReader.ReadToEnd
        objReader.Close()
        Dim ConvertedText As String  'Used to hold the converted text
        For i = 0 To strText.Lines.Length - 1
            Dim Temp As String = strText.Lines(i)
            If InStr(Temp, "\registry") Then
                ' Every bracket on the line is removed, not only the outer pair.
                Temp = Replace(Temp, "[", "")
                Temp = Replace(Temp, "]", "")
            Else
                Temp = "    " & Temp  'Indent the register
                Temp = Replace(Temp, "=", " = ")
            End If

            ConvertedText &= Temp & ControlChars.CrLf
        Next

        Try
            Dim objWriter As New System.IO.StreamWriter(FileName & ".tmp")

            objWriter.Write(ConvertedText)
            objWriter.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Try
            File.Delete(FileName)
            File.Move(FileName & ".tmp", FileName)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
End Namespace
