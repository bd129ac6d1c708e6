''' <summary>
''' Reads the computer entries of one group and returns them as Entry values, taking them either
''' from the tblComputers table through OleDb when AccessDb is true or from an XML file named after
''' the group. The constructor stores the group and builds the connection string. GetComputers and
''' GetComputersList run the same read and differ only in their return type and in how they open the
''' connection. Both also fill the public Hosts array as a side effect. The XML path sets
''' XMLFileName and calls _OpenXMLFile to load m_xmlDocument, which _GetSetting, GetSectionNames and
''' the save methods all share, so that load must come first. The file is a root element holding
''' Section elements with a Name attribute, each holding Key elements with Name and Value
''' attributes.
''' </summary>
Public Class clsClientListComputers

    'the class will pass back an array of this type
    Public Structure Entry
        ''' <summary>
        ''' In the database path each string field is filled from the column of the same name
        ''' through ToString, so a DBNull column gives an empty string. Comment comes from the
        ''' Comments column, ComputerName from HostName, and HostName itself is only filled in the
        ''' XML path.
        ''' </summary>
        Dim ComputerName As String
        Dim HostName As String
        Dim IPAddress As String
        Dim LastUser As String
        Dim Comment As String
        Dim User As String
        Dim Location As String
        Dim PurchaseDate As String
        Dim Icon As String
        Dim FoundVNC As String
        Dim HasRDP As String
        Dim LastDeployedProfile As String
        Dim VNCVersion As String
        ''' <summary>
        ''' In the database path the column text is converted implicitly, and any text that does not
        ''' convert leaves this False.
        ''' </summary>
        Dim Online As Boolean
        Dim LastAccess As String
        Dim LastPolled As String
        Dim LastUp As String
    End Structure

    ''' <summary>
    ''' Set once in the constructor; used both as the query parameter and as the base name of the
    ''' XML file.
    ''' </summary>
    Private MyGroup As String
    ''' <summary>
    ''' Stays Nothing until GetComputers or GetComputersList runs; in the database path it is only
    ''' replaced when the query returned rows.
    ''' </summary>
    Public Hosts() As String

    'banal stuff for XML file
    Private m_sXMLFileName As String

    ''' <summary>
    ''' Nothing until _OpenXMLFile runs; every XML helper below dereferences it.
    ''' </summary>
    Private m_xmlDocument As System.Xml.XmlDocument
    ''' <summary>
    ''' Built as the clients path, a backslash, the group name and ".xml", for example "Lab" gives
    ''' "...\Lab.xml"; SaveSettingStr and SaveDocument write back to the same path.
    ''' </summary>
    Private XMLFileName As String
    ''' <summary>
    ''' _GetSetting returns this for a missing section or key, so a key stored with an empty Value
    ''' reads the same as a missing one.
    ''' </summary>
    Private Const NOTFOUND As String = ""


    'access database connection objects
    Private oAccessConn As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Kept so GetComputers can reassign it to the connection before each open.
    ''' </summary>
    Private conn As String


    ''' <summary>
    ''' The connection is only created here and is not opened; when AccessDb is false, oAccessConn
    ''' and conn stay Nothing.
    ''' </summary>
    Public Sub New(ByVal GroupName As String)

        If AccessDb Then
            Dim AccessDbPath As String = PS.databasepath
            conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AccessDbPath & ";Persist Security Info=False"
            oAccessConn = New System.Data.OleDb.OleDbConnection(conn)
        End If

        MyGroup = GroupName

    End Sub


    ''' <summary>
    ''' With On Error Resume Next any failing statement is skipped, so the method can return an
    ''' empty or partly filled DataSet instead of raising. It uses oAccessConn, which exists only
    ''' when AccessDb was true at construction, and Fill opens and closes that connection itself
    ''' when it is closed.
    ''' </summary>
    Public Function GetComputersDS(Optional ByVal FilterText As String = "") As DataSet
        On Error Resume Next

        Dim alResults As New ArrayList


        ' OleDb binds "?" by position, so the parameter names below are only labels. An empty
        ' filter matches every name.
        Dim strSQL As String = "SELECT * FROM tblComputers" & " WHERE GroupName = ? AND HostName LIKE ?"
        Dim oAccessCommand As New System.Data.OleDb.OleDbCommand(strSQL, oAccessConn)
        oAccessCommand.Parameters.Add("@GroupName", OleDb.OleDbType.VarChar).Value = MyGroup
        ' The filter is wrapped in wildcards, so "lab" becomes "%lab%" and matches any HostName
        ' containing "lab".
        oAccessCommand.Parameters.Add("@FilterText", OleDb.OleDbType.VarChar).Value = "%" & FilterText & "%"
        oAccessCommand.Connection = oAccessConn

        Dim adapter As New System.Data.OleDb.OleDbDataAdapter
        adapter.SelectCommand = oAccessCommand

        Dim ds As New DataSet
        ds.BeginInit()
        adapter.Fill(ds)
        Return ds

    End Function

    ''' <summary>
    ''' Returns an ArrayList of Entry for the group; the XML branch can also write to the file when
    ''' a section lacks a HostName key.
    ''' </summary>
    Public Function GetComputers() As ArrayList

        Dim alResults As New ArrayList
        Dim objRS As System.Data.OleDb.OleDbDataReader


        If AccessDb Then

            Dim strSQL As String = "SELECT * FROM tblComputers" & " WHERE GroupName = ?"
            Dim oAccessCommand As New System.Data.OleDb.OleDbCommand(strSQL, oAccessConn)
            oAccessCommand.Parameters.Add("@GroupName", OleDb.OleDbType.VarChar).Value = MyGroup
            With oAccessConn
                ' ConnectionString can only be assigned while the connection is closed, so an open
                ' connection left by an earlier call is closed first and then reopened.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = conn
                .Open()

            End With

            objRS = oAccessCommand.ExecuteReader

            Dim alComputers As New ArrayList
            Dim rowcounter As Integer = 0
            If objRS.HasRows Then

                Dim arrResults(objRS.RecordsAffected) As String
                Dim arrHostNames As String()
                ' The host-name buffer starts with one slot per column and grows one slot at a
                ' time once rows outnumber columns; with 17 columns, indexes 0 to 16 are filled
                ' directly and the 18th row triggers ReDim Preserve.
                If objRS.FieldCount > 0 Then
                    ReDim arrHostNames(objRS.FieldCount - 1) 'count of fields for each row
                End If


                Do While objRS.Read

                    Dim oResult As New Entry
                    If rowcounter > UBound(arrHostNames) Then
                        ReDim Preserve arrHostNames(rowcounter)
                    End If
                    arrHostNames(rowcounter) = objRS.Item("HostName").ToString
                    ' alComputers keeps host names in row order and becomes Hosts after the loop.
                    alComputers.Add(objRS.Item("HostName").ToString)
                    oResult.ComputerName = objRS.Item("HostName").ToString

                    oResult.ComputerName = objRS.Item("HostName").ToString
                    ' Each column is read in its own Try, so a column missing from the table makes
                    ' Item throw and leaves only that field at its default while the row is still
                    ' kept.
                    Try
                        oResult.Comment = objRS.Item("Comments").ToString
                    Catch ex As Exception

                    End Try

                    Try
                        oResult.FoundVNC = objRS.Item("FoundVNC").ToString
                    Catch ex As Exception

                    End Try
                    Try
                        oResult.HasRDP = objRS.Item("HasRDP").ToString
                    Catch ex As Exception

                    End Try
                    Try
                        oResult.Icon = objRS.Item("Icon").ToString
                    Catch ex As Exception

                    End Try
                    Try
                        oResult.IPAddress = objRS.Item("IPAddress").ToString
                    Catch ex As Exception

                    End Try
                    Try
                        oResult.LastAccess = objRS.Item("LastAccess").ToString
                    Catch ex As Exception

                    End Try
                    Try
                        oResult.LastPolled = objRS.Item("LastPolled").ToString
                    Catch ex As Exception

                    End Try
                    Try
                        oResult.LastUp = objRS.Item("LastUp").ToString
                    Catch ex As Exception

                    End Try
                    Try
                        oResult.LastUser = objRS.Item("LastUser").ToString
                    Catch ex As Exception

                    End Try


                    Try
                        oResult.Location = objRS.Item("Location").ToString
                    Catch ex As Exception

                    End Try

                    Try
                        ' The string is converted to Boolean implicitly; "True" or "False"
                        ' converts, other text throws and is swallowed, leaving Online False.
                        oResult.Online = objRS.Item("Online").ToString
                    Catch ex As Exception

                    End Try

                    Try
                        oResult.PurchaseDate = objRS.Item("PurchaseDate").ToString
                    Catch ex As Exception

                    End Try

                    Try
                        oResult.User = objRS.Item("User").ToString
                    Catch ex As Exception

                    End Try

                    Try
                        oResult.VNCVersion = objRS.Item("VNCVersion").ToString
                    Catch ex As Exception

                    End Try

                    alResults.Add(oResult)
                    Try
                        rowcounter = rowcounter + 1
                    Catch ex As Exception

                    End Try
                Loop


                ' Hosts is replaced only when the reader had rows; with no rows it keeps whatever
                ' an earlier call left.
                Me.Hosts = CType(alComputers.ToArray(GetType(String)), String())
            End If
            ' The reader is closed before the connection it runs on.
            objRS.Close()
            oAccessConn.Close()



        Else

            ' XML path: each Section name in the group file is one computer.
            XMLFileName = GetClientsPath() & "\" & MyGroup & ".xml"
            ' A failed load is only written to Debug output, so the steps below run on whatever
            ' m_xmlDocument then holds.
            _OpenXMLFile()

            ' With no named sections this is an empty array, UBound is -1 and the loop does not
            ' run.
            Dim arrHosts = GetSectionNames()
            Hosts = arrHosts
            For i As Integer = 0 To UBound(arrHosts)
                Try
                    Dim oResult As New Entry
                    oResult.ComputerName = arrHosts(i)
                    oResult.HostName = _GetSetting(arrHosts(i), "HostName")
                    ' A missing HostName key, or a lookup that failed and returned Nothing,
                    ' defaults to the section name, and that default is saved to disk at once
                    ' through SaveSettingStr.
                    If oResult.HostName = NOTFOUND Then
                        oResult.HostName = arrHosts(i)
                        SaveSettingStr(arrHosts(i), "HostName", arrHosts(i))
                    End If
                    oResult.IPAddress = _GetSetting(arrHosts(i), "IPAddress")
                    oResult.LastUser = _GetSetting(arrHosts(i), "LastUser")
                    oResult.Comment = _GetSetting(arrHosts(i), "Comments")
                    oResult.LastPolled = _GetSetting(arrHosts(i), "LastPolled")
                    oResult.PurchaseDate = _GetSetting(arrHosts(i), "PurchaseDate")
                    oResult.LastAccess = _GetSetting(arrHosts(i), "LastAccess")

                    oResult.Icon = _GetSetting(arrHosts(i), "Icon")
                    oResult.HasRDP = _GetSetting(arrHosts(i), "HasRDP")
                    oResult.FoundVNC = _GetSetting(arrHosts(i), "FoundVNC")
                    oResult.LastUp = _GetSetting(arrHosts(i), "LastUp")
                    oResult.VNCVersion = _GetSetting(arrHosts(i), "VNCVersion")
                    oResult.User = _GetSetting(arrHosts(i), "User")
                    oResult.Location = _GetSetting(arrHosts(i), "Location")

                    Try
                        oResult.Online = False
                        ' The key is looked up as lowercase "online"; the XPath match on the Name
                        ' attribute is case-sensitive.
                        Dim strOnline As String = _GetSetting(arrHosts(i), "online")
                        If strOnline <> NOTFOUND Then
                            ' "True" gives True and "False" gives False; text that cannot convert
                            ' throws, shows its message in a box, and Online stays False.
                            oResult.Online = CType(strOnline, Boolean)
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try

                    ' The outer Try drops a host whose entry fails anywhere above, while Hosts
                    ' still lists it, so Hosts and the result can differ in length.
                    alResults.Add(oResult)

                Catch ex As Exception
                End Try

            Next
        End If

        Return alResults

    End Function

    ''' <summary>
    ''' Same read as GetComputers but returns a typed List(Of Entry).
    ''' </summary>
    Public Function GetComputersList() As List(Of Entry)

        Dim alResults As New List(Of Entry)
        Dim objRS As System.Data.OleDb.OleDbDataReader


        If AccessDb Then

            Dim strSQL As String = "SELECT * FROM tblComputers" & " WHERE GroupName = ?"
            Dim oAccessCommand As New System.Data.OleDb.OleDbCommand(strSQL, oAccessConn)
            oAccessCommand.Parameters.Add("@GroupName", OleDb.OleDbType.VarChar).Value = MyGroup
            With oAccessConn
                ' Unlike GetComputers, an already open connection is reused as is and the
                ' connection string is not reassigned.
                If .State = ConnectionState.Closed Then
                    .Open()
                End If
            End With

            objRS = oAccessCommand.ExecuteReader

            Dim alComputers As New ArrayList
            Dim rowcounter As Integer = 0
            If objRS.HasRows Then

                Dim arrResults(objRS.RecordsAffected) As String
                Dim arrHostNames As String()
                If objRS.FieldCount > 0 Then
                    ReDim arrHostNames(objRS.FieldCount - 1) 'count of fields for each row
                End If


                Do While objRS.Read

                    Dim oResult As New Entry
                    If rowcounter > UBound(arrHostNames) Then
                        ReDim Preserve arrHostNames(rowcounter)
                    End If
                    arrHostNames(rowcounter) = objRS.Item("HostName").ToString
                    alComputers.Add(objRS.Item("HostName").ToString)
                    oResult.ComputerName = objRS.Item("HostName").ToString

                    oResult.ComputerName = objRS.Item("HostName").ToString
                    Try
                        oResult.Comment = objRS.Item("Comments").ToString
                    Catch ex As Exception

                    End Try

                    Try
                        oResult.FoundVNC = objRS.Item("FoundVNC").ToString
                    Catch ex As Exception

                    End Try
                    Try
                        oResult.HasRDP = objRS.Item("HasRDP").ToString
                    Catch ex As Exception

                    End Try
                    Try
                        oResult.Icon = objRS.Item("Icon").ToString
                    Catch ex As Exception

                    End Try
                    Try
                        oResult.IPAddress = objRS.Item("IPAddress").ToString
                    Catch ex As Exception

                    End Try
                    Try
                        oResult.LastAccess = objRS.Item("LastAccess").ToString
                    Catch ex As Exception

                    End Try
                    Try
                        oResult.LastPolled = objRS.Item("LastPolled").ToString
                    Catch ex As Exception

                    End Try
                    Try
                        oResult.LastUp = objRS.Item("LastUp").ToString
                    Catch ex As Exception

                    End Try
                    Try
                        oResult.LastUser = objRS.Item("LastUser").ToString
                    Catch ex As Exception

                    End Try


                    Try
                        oResult.Location = objRS.Item("Location").ToString
                    Catch ex As Exception

                    End Try

                    Try
                        oResult.Online = objRS.Item("Online").ToString
                    Catch ex As Exception

                    End Try

                    Try
                        oResult.PurchaseDate = objRS.Item("PurchaseDate").ToString
                    Catch ex As Exception

                    End Try

                    Try
                        oResult.User = objRS.Item("User").ToString
                    Catch ex As Exception

                    End Try

                    Try
                        oResult.VNCVersion = objRS.Item("VNCVersion").ToString
                    Catch ex As Exception

                    End Try

                    alResults.Add(oResult)
                    Try
                        rowcounter = rowcounter + 1
                    Catch ex As Exception

                    End Try
                Loop


                Me.Hosts = CType(alComputers.ToArray(GetType(String)), String())
            End If
            objRS.Close()
            ' The connection is closed here even when it was already open before this call.
            oAccessConn.Close()


        Else

            ' This branch matches GetComputers step for step, including writing a default HostName
            ' back to the file.
            XMLFileName = GetClientsPath() & "\" & MyGroup & ".xml"
            _OpenXMLFile()

            Dim arrHosts = GetSectionNames()
            Hosts = arrHosts
            For i As Integer = 0 To UBound(arrHosts)
                Try
                    Dim oResult As New Entry
                    oResult.ComputerName = arrHosts(i)
                    oResult.HostName = _GetSetting(arrHosts(i), "HostName")
                    If oResult.HostName = NOTFOUND Then
                        oResult.HostName = arrHosts(i)
                        SaveSettingStr(arrHosts(i), "HostName", arrHosts(i))
                    End If
                    oResult.IPAddress = _GetSetting(arrHosts(i), "IPAddress")
                    oResult.LastUser = _GetSetting(arrHosts(i), "LastUser")
                    oResult.Comment = _GetSetting(arrHosts(i), "Comments")
                    oResult.LastPolled = _GetSetting(arrHosts(i), "LastPolled")
                    oResult.PurchaseDate = _GetSetting(arrHosts(i), "PurchaseDate")
                    oResult.LastAccess = _GetSetting(arrHosts(i), "LastAccess")

                    oResult.Icon = _GetSetting(arrHosts(i), "Icon")
                    oResult.HasRDP = _GetSetting(arrHosts(i), "HasRDP")
                    oResult.FoundVNC = _GetSetting(arrHosts(i), "FoundVNC")
                    oResult.LastUp = _GetSetting(arrHosts(i), "LastUp")
                    oResult.VNCVersion = _GetSetting(arrHosts(i), "VNCVersion")
                    oResult.User = _GetSetting(arrHosts(i), "User")
                    oResult.Location = _GetSetting(arrHosts(i), "Location")

                    Try
                        oResult.Online = False
                        Dim strOnline As String = _GetSetting(arrHosts(i), "online")
                        If strOnline <> NOTFOUND Then
                            oResult.Online = CType(strOnline, Boolean)
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try

                    alResults.Add(oResult)

                Catch ex As Exception
                End Try

            Next
        End If

        Return alResults

    End Function

    ''' <summary>
    ''' Replaces m_xmlDocument with the contents of XMLFileName.
    ''' </summary>
    Private Sub _OpenXMLFile()
        Dim xmlTextReader As System.Xml.XmlTextReader = Nothing
        Try
            xmlTextReader = New System.Xml.XmlTextReader(XMLFileName)
            ' Without a resolver, external resources referenced by the file are not fetched while
            ' it loads.
            xmlTextReader.XmlResolver = Nothing
            ' The new document is assigned before Load, so when the file is missing m_xmlDocument
            ' is left as an empty document; GetSectionNames then sees no sections and _SaveSetting
            ' adds a root element.
            m_xmlDocument = New System.Xml.XmlDocument
            m_xmlDocument.Load(xmlTextReader)
            xmlTextReader.Close()
            xmlTextReader = Nothing
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("Settings Constructor Error: " & ex.ToString)
        Finally
            ' Closes the reader only on the error path, since the normal path already closed it
            ' and set it to Nothing.
            If xmlTextReader IsNot Nothing Then
                xmlTextReader.Close()
            End If
        End Try
    End Sub

    'banal functions for xml file
    Private Function _GetSetting(ByVal SectionName As String, ByVal KeyName As String) As String

        ' Returns NOTFOUND when the section or key is absent, and Nothing when the lookup throws,
        ' for example when m_xmlDocument is Nothing or the Key has no Value attribute; VB's =
        ' treats Nothing as equal to NOTFOUND.
        Dim xmlNode As System.Xml.XmlNode
        Dim xmlNode_Key As System.Xml.XmlNode
        Dim strResult As String
        Try
            ' The name is placed inside quotes in the XPath, so a name containing an apostrophe
            ' makes the expression invalid and the method returns Nothing.
            xmlNode = m_xmlDocument.SelectSingleNode("//Section[@Name='" & SectionName & "']")
            If xmlNode Is Nothing Then
                Return NOTFOUND
            End If
            ' descendant:: also finds Keys nested deeper inside the section, taking the first one
            ' in document order.
            xmlNode_Key = xmlNode.SelectSingleNode("descendant::Key[@Name='" & KeyName & "']")
            If xmlNode_Key Is Nothing Then
                Return NOTFOUND
            End If
            strResult = xmlNode_Key.Attributes("Value").Value
            xmlNode_Key = Nothing
            xmlNode = Nothing
        Catch ex As Exception
        End Try
        Return strResult
    End Function

    ''' <summary>
    ''' Returns one slot per named Section node. Sections with an empty Name are skipped and the
    ''' array is trimmed to the named ones. For example, 3 sections with one unnamed give 2 slots.
    ''' With no sections the array is empty and UBound is -1.
    ''' </summary>
    Public Function GetSectionNames() As String()
        Dim arrResults() As String
        Dim nodChild As System.Xml.XmlNode
        ' Not wrapped in Try, so a Nothing document throws to the caller, which is what ends
        ' GetComputers when no document was ever loaded.
        Dim nodes As System.Xml.XmlNodeList = m_xmlDocument.SelectNodes("//Section")
        If Not nodes Is Nothing Then
            ReDim arrResults(nodes.Count - 1)
            Dim i As Integer
            For Each nodChild In nodes
                ' A Section with no Name attribute makes this line throw, and the exception leaves
                ' the method.
                If nodChild.Attributes("Name").Value <> "" Then
                    arrResults(i) = nodChild.Attributes("Name").Value
                    i += 1
                End If
            Next
            ReDim Preserve arrResults(i - 1)
        End If
        nodChild = Nothing
        nodes = Nothing
        Return arrResults
    End Function

    ''' <summary>
    ''' Writes the whole document to XMLFileName after every single change, and a failed write is
    ''' ignored.
    ''' </summary>
    Public Sub SaveSettingStr(ByVal SectionName As String, ByVal KeyName As String, ByVal Setting As String)

        _SaveSetting(SectionName, KeyName, Setting)
        Try
            m_xmlDocument.Save(XMLFileName)
        Catch ex As Exception
        End Try

    End Sub

    Public Sub SaveSettingStr2(ByVal SectionName As String, ByVal KeyName As String, ByVal Setting As String)

        DW("Saving " & SectionName & "," & KeyName & "," & Setting)
        ' Changes only the in-memory document; it reaches disk with a later SaveDocument or
        ' SaveSettingStr call.
        _SaveSetting(SectionName, KeyName, Setting)


    End Sub


    Private Sub _SaveSetting(ByVal SectionName As String, ByVal KeyName As String, ByVal Setting As String)
        Dim xmlNode As System.Xml.XmlNode
        Dim xmlNode_Key As System.Xml.XmlNode
        Dim XmlAttrib As System.Xml.XmlAttribute
        ' A document with no root element, as left by a failed load, first gets an empty
        ' ApplicationSettings root so that sections have a parent to append to.
        If m_xmlDocument.DocumentElement Is Nothing Then
            Try
                m_xmlDocument.LoadXml("<?xml version=""1.0"" encoding=""UTF-8""?>" & vbNewLine & "<ApplicationSettings>" & vbNewLine & "</ApplicationSettings>")
            Catch ex As Exception

            End Try
        End If
        xmlNode = m_xmlDocument.SelectSingleNode("//Section[@Name='" & SectionName & "']")
        If xmlNode Is Nothing Then
            Try
                xmlNode = m_xmlDocument.CreateNode(Xml.XmlNodeType.Element, "Section", "")
                XmlAttrib = m_xmlDocument.CreateAttribute("Name")
                XmlAttrib.Value = SectionName
                xmlNode.Attributes.SetNamedItem(XmlAttrib)
                m_xmlDocument.DocumentElement.AppendChild(xmlNode)
            Catch ex As Exception

            End Try
        End If
        ' If creating the section failed above, xmlNode is still Nothing and this line throws to
        ' the caller.
        xmlNode_Key = xmlNode.SelectSingleNode("descendant::Key[@Name='" & KeyName & "']")
        If xmlNode_Key Is Nothing Then
            Try
                xmlNode_Key = m_xmlDocument.CreateNode(Xml.XmlNodeType.Element, "Key", "")
                XmlAttrib = m_xmlDocument.CreateAttribute("Name")
                XmlAttrib.Value = KeyName
                xmlNode_Key.Attributes.SetNamedItem(XmlAttrib)
                XmlAttrib = m_xmlDocument.CreateAttribute("Value")
                XmlAttrib.Value = Setting
                xmlNode_Key.Attributes.SetNamedItem(XmlAttrib)
                xmlNode.AppendChild(xmlNode_Key)
            Catch ex As Exception

            End Try
        Else
            xmlNode_Key.Attributes("Value").Value = Setting
        End If
        xmlNode_Key = Nothing
        xmlNode = Nothing
    End Sub


    ''' <summary>
    ''' Flushes changes made through SaveSettingStr2; a failed write is ignored.
    ''' </summary>
    Public Sub SaveDocument()
        Try
            m_xmlDocument.Save(XMLFileName)
        Catch ex As Exception
        End Try
    End Sub

End Class
