' Stand-in for the clsXML settings library (clsXML.Settings), the XML section/key/value store that
' SelrolioRDP and most of the program read and write. It keeps the file format of the program's own
' look-alike code (clsClientListComputers):
'   <ApplicationSettings><Section Name="..."><Key Name="..." Value="..."/></Section></ApplicationSettings>
' A missing or unreadable file reads as empty. SaveSettingStr, DeleteKey and DeleteNode write the
' file at once; SaveDocument writes it again.
Namespace Global.clsXML

    Public Class Settings
        Implements IDisposable

        Private ReadOnly _rootName As String
        Private _fileName As String
        Private _document As System.Xml.XmlDocument

        ''' <summary>RootName names the store (for example "Commands"); the file's root element is ApplicationSettings.</summary>
        Public Sub New(ByVal RootName As String, ByVal FileName As String)
            _rootName = RootName
            XMLFileName = FileName
        End Sub

        ''' <summary>Setting it reads that file.</summary>
        Public Property XMLFileName As String
            Get
                Return _fileName
            End Get
            Set(ByVal value As String)
                _fileName = value
                _document = New System.Xml.XmlDocument
                Try
                    If System.IO.File.Exists(value) Then
                        Using reader As New System.Xml.XmlTextReader(value)
                            reader.XmlResolver = Nothing
                            _document.Load(reader)
                        End Using
                    End If
                Catch ex As Exception
                    System.Diagnostics.Debug.WriteLine("clsXML.Settings: cannot read " & value & ": " & ex.Message)
                    _document = New System.Xml.XmlDocument
                End Try
            End Set
        End Property

        Public Function GetSettingStr(ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As String) As String
            Dim key As System.Xml.XmlElement = FindKey(FindSection(SectionName), KeyName)
            If key Is Nothing Then Return DefaultValue
            Return key.GetAttribute("Value")
        End Function

        Public Sub SaveSettingStr(ByVal SectionName As String, ByVal KeyName As String, ByVal Setting As String)
            If _document.DocumentElement Is Nothing Then
                _document.AppendChild(_document.CreateXmlDeclaration("1.0", "UTF-8", Nothing))
                _document.AppendChild(_document.CreateElement("ApplicationSettings"))
            End If
            Dim section As System.Xml.XmlElement = FindSection(SectionName)
            If section Is Nothing Then
                section = _document.CreateElement("Section")
                section.SetAttribute("Name", SectionName)
                _document.DocumentElement.AppendChild(section)
            End If
            Dim key As System.Xml.XmlElement = FindKey(section, KeyName)
            If key Is Nothing Then
                key = _document.CreateElement("Key")
                key.SetAttribute("Name", KeyName)
                section.AppendChild(key)
            End If
            key.SetAttribute("Value", Setting)
            SaveDocument()
        End Sub

        ''' <summary>Names of all sections in file order; an empty array when there are none.</summary>
        Public Function GetSectionNames() As String()
            Return CType(GetSectionNamesAL().ToArray(GetType(String)), String())
        End Function

        Public Function GetSectionNamesAL() As ArrayList
            Dim names As New ArrayList
            For Each section As System.Xml.XmlElement In Sections()
                If section.GetAttribute("Name") <> "" Then names.Add(section.GetAttribute("Name"))
            Next
            Return names
        End Function

        ''' <summary>One row per key of the section: column 0 the key's name, column 1 its value.</summary>
        Public Function GetSettingAll(ByVal SectionName As String) As String(,)
            Dim keys As New List(Of System.Xml.XmlElement)
            Dim section As System.Xml.XmlElement = FindSection(SectionName)
            If section IsNot Nothing Then keys.AddRange(section.SelectNodes("Key").OfType(Of System.Xml.XmlElement))
            Dim result(keys.Count - 1, 1) As String
            For i As Integer = 0 To keys.Count - 1
                result(i, 0) = keys(i).GetAttribute("Name")
                result(i, 1) = keys(i).GetAttribute("Value")
            Next
            Return result
        End Function

        Public Sub DeleteKey(ByVal SectionName As String, ByVal KeyName As String)
            Dim key As System.Xml.XmlElement = FindKey(FindSection(SectionName), KeyName)
            If key Is Nothing Then Exit Sub
            key.ParentNode.RemoveChild(key)
            SaveDocument()
        End Sub

        ''' <summary>Removes a whole section.</summary>
        Public Sub DeleteNode(ByVal SectionName As String)
            Dim section As System.Xml.XmlElement = FindSection(SectionName)
            If section Is Nothing Then Exit Sub
            section.ParentNode.RemoveChild(section)
            SaveDocument()
        End Sub

        Public Sub SaveDocument()
            If _document.DocumentElement Is Nothing Then Exit Sub
            Try
                _document.Save(_fileName)
            Catch ex As Exception
                System.Diagnostics.Debug.WriteLine("clsXML.Settings: cannot write " & _fileName & ": " & ex.Message)
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _document = New System.Xml.XmlDocument
        End Sub

        Private Function Sections() As IEnumerable(Of System.Xml.XmlElement)
            If _document.DocumentElement Is Nothing Then Return New System.Xml.XmlElement() {}
            Return _document.DocumentElement.SelectNodes("//Section").OfType(Of System.Xml.XmlElement)()
        End Function

        Private Function FindSection(ByVal SectionName As String) As System.Xml.XmlElement
            Return Sections().FirstOrDefault(Function(s) s.GetAttribute("Name") = SectionName)
        End Function

        Private Shared Function FindKey(ByVal section As System.Xml.XmlElement, ByVal KeyName As String) As System.Xml.XmlElement
            If section Is Nothing Then Return Nothing
            Return section.SelectNodes("Key").OfType(Of System.Xml.XmlElement)().FirstOrDefault(Function(k) k.GetAttribute("Name") = KeyName)
        End Function

    End Class

End Namespace
