' Keeps maintenance notes per host and reads connection history per address, both through
' clsXML.Settings files under GetClientsPath. MaintenanceLogs stores each note in <host>_maint.xml
' as a section named after its creation time, with Subject, Data, User and srcComputer keys. It
' reads the notes back as HostRecordType values, as a list, an array, a filtered search or
' formatted text. ConnectionLogs reads the entries for one address from connectionlogs.xml. It
' pairs each START CONNECT entry with a CONNECTION CLOSED entry that mentions its start time, and
' turns each pair into a ConnectionLogType with a duration in minutes.
Namespace VNCScanSettings
Public Class MaintenanceLogs

    ''' <summary>
    ''' Host whose file the read, search and delete methods use. The parameterless constructor
    ''' leaves it empty, and then those methods return empty results or Nothing, or do nothing.
    ''' </summary>
    Private MyHost As String

    Public Sub New(ByVal HostName As String)
        MyHost = HostName
    End Sub
    Public Sub New()
        MyHost = ""
    End Sub

    ''' <summary>
    ''' Writes to the file named by the HostName argument, not MyHost, so it works from an instance
    ''' built by either constructor. The current time becomes the section name, which is the
    ''' record's key and its CreatedDate, so two notes whose times give the same text would land in
    ''' the same section.
    ''' </summary>
    Public Sub AddLog(ByVal HostName As String, ByVal Subject As String, ByVal Data As String)
        Dim objsettings As New clsXML.Settings("Maint", GetClientsPath & "\" & HostName & "_maint.xml")
        ' Captured once so that all four keys go under the same section name.
        Dim dtNow As Date = Now
        objsettings.SaveSettingStr(dtNow, "Subject", MakeNice(Subject))
        objsettings.SaveSettingStr(dtNow, "Data", Data)
        objsettings.SaveSettingStr(dtNow, "User", Environment.UserName)
        objsettings.SaveSettingStr(dtNow, "srcComputer", Environment.MachineName)
    End Sub

    Public Structure HostRecordType
        Dim CreatedDate As String
        Dim User As String
        Dim Subject As String
        Dim srcComputer As String
        Dim Data As String
    End Structure

    ''' <summary>
    ''' Each section name becomes a CreatedDate. If the section names cannot be read, an empty list
    ''' is returned; a record whose keys fail to read is skipped and the rest continue.
    ''' </summary>
    Public Function GetLogs() As ArrayList
        Dim ReturnedList As New ArrayList

        If MyHost <> "" Then
            Dim objsettings As New clsXML.Settings("Maint", GetClientsPath() & "\" & MyHost & "_maint.xml")

            Dim sections() As String
            Try
                sections = objsettings.GetSectionNames
            Catch EXP As Exception
                Return ReturnedList
            End Try

            Try
                For CNT As Integer = 0 To UBound(sections)
                    Try
                        Dim strRecord As New HostRecordType
                        With strRecord
                            .CreatedDate = sections(CNT)
                            .User = objsettings.GetSettingStr(sections(CNT), "User", "")
                            .Subject = objsettings.GetSettingStr(sections(CNT), "Subject", "")
                            .Data = objsettings.GetSettingStr(sections(CNT), "Data", "")
                            .srcComputer = objsettings.GetSettingStr(sections(CNT), "srcComputer", "")
                            ReturnedList.Add(strRecord)
                        End With
                    Catch ex As Exception

                    End Try
                Next
            Catch EXP As Exception
                EXP.ToString()
            End Try
        End If
        Return ReturnedList
    End Function

    ''' <summary>
    ''' Returns Nothing when MyHost is empty or reading the sections fails, because no Return is
    ''' reached on those paths.
    ''' </summary>
    Public Function GetLogs2() As HostRecordType()
        If MyHost <> "" Then
            Dim objsettings As New clsXML.Settings("Maint", GetClientsPath() & "\" & MyHost & "_maint.xml")

            Try
                Dim sections() As String = objsettings.GetSectionNames
                ' The upper bound is UBound+1, so the array holds one more element than there are
                ' sections: 3 sections give indexes 0 to 3, and index 3 stays blank.
                Dim records(UBound(sections) + 1) As HostRecordType
                Try

                    For CNT As Integer = 0 To UBound(sections)
                        Try
                            ' records(CNT) is an array element, so With writes straight into the
                            ' array. A record that throws keeps whatever fields were set before
                            ' the failure.
                            With records(CNT)
                                .CreatedDate = sections(CNT)
                                .User = objsettings.GetSettingStr(sections(CNT), "User", "")
                                .Subject = objsettings.GetSettingStr(sections(CNT), "Subject", "")
                                .Data = objsettings.GetSettingStr(sections(CNT), "Data", "")
                                .srcComputer = objsettings.GetSettingStr(sections(CNT), "srcComputer", "")
                            End With
                        Catch ex As Exception
                        End Try
                    Next
                Catch EXP As Exception
                    EXP.ToString()
                End Try

                Return records
            Catch EXP As Exception
            End Try
        End If
    End Function

    Public Function GetLogsText() As String
        Dim mystr As String = vbCrLf
        Dim mystr2 As String = mystr & mystr
        Dim myIndent As String = "  "

        Dim MaintLogs As HostRecordType() = GetLogs2()

        Dim returntext As String = ""
        returntext &= "===========================================================" & mystr
        returntext &= "  Maintenance Logs for: " & MyHost & mystr
        returntext &= "===========================================================" & mystr2

        ' GetLogs2 yields Nothing for an empty host or an unreadable file, so only the header
        ' comes back.
        If MaintLogs Is Nothing Then Return returntext

        For CNT As Integer = 0 To UBound(MaintLogs)
            Try
                ' Skips blank entries, including the extra trailing slot that GetLogs2 leaves
                ' empty.
                If MaintLogs(CNT).CreatedDate <> "" Then
                    returntext &= "Created:" & myIndent & MaintLogs(CNT).CreatedDate & mystr
                    returntext &= "User:   " & myIndent & MaintLogs(CNT).User & mystr
                    returntext &= "Subject:" & myIndent & MaintLogs(CNT).Subject & mystr2
                    returntext &= "Contents:" & mystr2
                    returntext &= MaintLogs(CNT).Data & mystr2
                    returntext &= "---------------------------------------" & mystr2
                End If
            Catch EXP As Exception
            End Try
        Next
        Return returntext
    End Function

    ''' <summary>
    ''' Matches when Search occurs in Data or Subject. InStr gives 0 when there is no match, so the
    ''' Or is nonzero only if either text contains Search. User and srcComputer are read only for
    ''' sections that match.
    ''' </summary>
    Public Function SearchData(ByVal Search As String) As ArrayList
        Dim ReturnedList As New ArrayList

        If MyHost <> "" Then
            Dim objsettings As New clsXML.Settings("Maint", GetClientsPath() & "\" & MyHost & "_maint.xml")

            Dim sections() As String
            Try
                sections = objsettings.GetSectionNames
            Catch EXP As Exception
                Return ReturnedList
            End Try

            Try
                For CNT As Integer = 0 To UBound(sections)
                    Try
                        Dim strRecord As New HostRecordType
                        With strRecord

                            .Data = objsettings.GetSettingStr(sections(CNT), "Data", "")
                            .Subject = objsettings.GetSettingStr(sections(CNT), "Subject", "")

                            If InStr(.Data, Search) Or InStr(.Subject, Search) Then
                                .CreatedDate = sections(CNT)
                                .User = objsettings.GetSettingStr(sections(CNT), "User", "")
                                .srcComputer = objsettings.GetSettingStr(sections(CNT), "srcComputer", "")
                                ReturnedList.Add(strRecord)
                            End If
                        End With
                    Catch ex As Exception
                    End Try
                Next
            Catch EXP As Exception
                EXP.ToString()
            End Try
        End If
        Return ReturnedList
    End Function

    ''' <summary>
    ''' strDate must be a section name as returned in CreatedDate. Failures are shown to the user in
    ''' a message box rather than thrown.
    ''' </summary>
    Public Sub DeleteEntry(ByVal strDate As String)
        If MyHost <> "" Then
            Try
                Dim objsettings As New clsXML.Settings("Maint", GetClientsPath() & "\" & MyHost & "_maint.xml")
                objsettings.DeleteNode(strDate)
            Catch EXP As Exception
                MsgBox(EXP.Message)
            End Try
        End If
    End Sub

End Class
''' <summary>
''' Reads connection history for the address given to the constructor.
''' </summary>
Public Class ConnectionLogs

    Private mIP As String
    Public Structure ConnectionLogType
        Dim StartDate As String
        Dim EndDate As String
        Dim User As String
        Dim Type As String
        Dim Duration As String
        Dim HostName As String
    End Structure

    Public Sub New(ByVal IPAdd As String)
        mIP = IPAdd
    End Sub

    ''' <summary>
    ''' Each row of ds is read as a timestamp in column 0 and a "|" separated text in column 1,
    ''' whose fields 1, 2 and 3 hold the start time, user and connection type. A row becomes a
    ''' record only if it contains START CONNECT, its start time parses and a matching close is
    ''' found. The record keeps the row's index, so skipped slots stay empty; an exception leaves
    ''' the array partly filled, or Nothing if it comes before the ReDim.
    ''' </summary>
    Public Function GetLogs() As ConnectionLogType()
        Dim returnlogs() As ConnectionLogType
        Try
            Dim objsettings As New clsXML.Settings("Logs", GetClientsPath() & "\connectionlogs.xml")
            Dim ds(,) As String = objsettings.GetSettingAll(mIP)

            If ds.Length > 0 Then
                ' ds.Length counts every cell of the two-dimensional array, so there are more
                ' slots than rows: 4 rows of 2 columns give Length 8 and indexes 0 to 8.
                ReDim returnlogs(ds.Length)
                For CNT As Integer = 0 To ds.GetUpperBound(0)
                    If InStr(ds(CNT, 1), "START CONNECT") Then
                        Dim parts() As String = Split(ds(CNT, 1), "|")
                        Dim sDate As DateTime
                        If Not DateTime.TryParse(parts(1), sDate) Then Continue For
                        ' Rows with fewer than four fields throw here and are caught, and their
                        ' type is left out.
                        Try
                            Dim strConnectType As String = parts(3)
                            Select Case strConnectType
                                Case "VNC"
                                    ''do nothing
                                Case "TS"
                                    parts(3) = "RDP"
                                Case Else
                                    ''do nothing
                            End Select
                        Catch EXP As Exception

                        End Try

                        ' sDate is turned back into text in the current culture, and FindEnd looks
                        ' for that exact text in close entries, so a close entry must write the
                        ' start time the same way.
                        Dim eDate As DateTime = FindEnd(sDate.ToString, mIP)

                        ' FindEnd returns the default DateTime, whose year is 1, when no close
                        ' entry is found, so such connections are left out.
                        If eDate.Year <> "0001" Then ''If a good connection date is detected
                            ' Minutes are truncated and raised to at least one. A 40 second
                            ' session gives 0.67, Int makes it 0, and it becomes 1; a session of 5
                            ' minutes 59 seconds gives 5.
                            Dim mintMinutes As Integer = CInt(Int(eDate.Subtract(sDate).TotalMinutes)) ''Find difference in time (duration)
                            If mintMinutes = 0 Then mintMinutes = 1

                            returnlogs(CNT).StartDate = sDate.ToString

                            returnlogs(CNT).EndDate = eDate.ToString

                            returnlogs(CNT).User = parts(2)
                            returnlogs(CNT).Duration = mintMinutes
                            returnlogs(CNT).HostName = mIP
                            If UBound(parts) >= 3 Then returnlogs(CNT).Type = parts(3)
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
        End Try

        Return returnlogs
    End Function

    ''' <summary>
    ''' Rereads the whole file on each call and returns the timestamp in column 0 of the first row
    ''' that contains both sDate and CONNECTION CLOSED. If there is no such row, or parsing fails,
    ''' the default DateTime comes back.
    ''' </summary>
    Private Function FindEnd(ByVal sDate As String, ByVal IP As String) As DateTime
        Dim objsettings As New clsXML.Settings("Logs", GetClientsPath() & "\connectionlogs.xml")
        Dim ds(,) As String = objsettings.GetSettingAll(IP)

        Try
            For CNT As Integer = 0 To ds.GetUpperBound(0)
                Dim linedata As String = ds(CNT, 1)
                If InStr(linedata, sDate) > 0 And InStr(linedata, "CONNECTION CLOSED") > 0 Then
                    Dim parts() As String = Split(ds(CNT, 1), "|")
                    Dim ldate As DateTime = DateTime.Parse(ds(CNT, 0))
                    Return ldate
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    Public Function GetLogsText() As String
        Dim mystr As String = vbCrLf
        Dim mystr2 As String = mystr & mystr
        Dim myIndent As String = "  "

        Dim MaintLogs As ConnectionLogType() = GetLogs()

        Dim returntext As String = ""
        returntext &= "=====================================================" & mystr
        returntext &= "  Maintenance Logs for: " & mIP & mystr
        returntext &= "=====================================================" & mystr2

        If MaintLogs Is Nothing Then Return returntext

        For CNT As Integer = 0 To UBound(MaintLogs)
            Try
                ' Slots that GetLogs never filled have no StartDate and are skipped.
                If MaintLogs(CNT).StartDate <> "" Then
                    returntext &= MaintLogs(CNT).Type & " Connection: " & mystr2

                    returntext &= "User Name:" & myIndent & MaintLogs(CNT).User & mystr
                    returntext &= "Started:  " & myIndent & MaintLogs(CNT).StartDate & mystr
                    returntext &= "Ended:    " & myIndent & MaintLogs(CNT).EndDate & mystr
                    returntext &= "Duration: " & myIndent & MaintLogs(CNT).Duration & " minutes" & mystr

                    returntext &= "---------------------------------------" & mystr2
                End If
            Catch EXP As Exception
            End Try
        Next
        Return returntext
    End Function

End Class
End Namespace
