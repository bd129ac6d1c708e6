' Keeps lists and records in XML files under the clients folder, each read and written through a
' clsXML.Settings object opened in a constructor or Refresh. ListFields holds thirteen field names
' as defaults and overlays the values saved under the "Fields" section, keyed "0" to "12". Users
' and Company map each property to one key inside a section named after the current user or
' company, so every get and set goes straight to the file. A company's users live in a separate
' "<company>_Users.xml" file, which Users opens and Company lists and renames together with its
' own "Company_<name>.xml".
Option Strict Off
Imports System.IO
Imports System.Security.AccessControl
Namespace VNCScanSettings
Public Class ListFields
    Dim _settings As clsXML.Settings

    Public Sub New()
        ' The settings file is opened before the defaults are added; _Fields already exists here
        ' because field initializers run before the constructor body, even though its declaration
        ' appears later.
        _settings = New clsXML.Settings("Settings", GetClientsPath() & "\listfields.xml")
        ' The order of these calls fixes each field's index, HostName at 0 and Location at 12,
        ' matching the 0 to 12 loops in Fields.
        _Fields.Add("HostName")
        _Fields.Add("IPAddress")
        _Fields.Add("FoundVNC")
        _Fields.Add("HasRDP")
        _Fields.Add("online")
        _Fields.Add("LastUser")
        _Fields.Add("Comments")
        _Fields.Add("LastPolled")
        _Fields.Add("LastAccess")
        _Fields.Add("LastUp")
        _Fields.Add("VNCVersion")
        _Fields.Add("User")
        _Fields.Add("Location")

    End Sub
    Dim _Fields As New ArrayList
    Property Fields() As ArrayList
        Get
            Dim s As New ArrayList
            ' s becomes the same ArrayList as _Fields, not a copy, so each value read from the
            ' file also replaces the stored default for later reads.
            s = _Fields
            Dim i As Integer
            Try
                For i = 0 To 12
                    Dim readval As String
                    ' The key is the index as text and the default is the current entry, so if key
                    ' "3" is absent, index 3 stays "HasRDP".
                    readval = _settings.GetSettingStr("Fields", CStr(i), CStr(_Fields(i)))
                    s(i) = readval
                Next
            Catch exp As Exception
                ' On a read error the list comes back only partly overwritten: entries before the
                ' failing index hold file values and the rest keep their earlier values.
                Return _Fields
            End Try
            Return s
        End Get
        Set(ByVal Value As ArrayList)
            Try
                Dim i As Integer, y As New ArrayList
                ' y refers to _Fields itself, so the incoming values replace the in-memory list
                ' before anything is saved.
                y = _Fields
                i = 0
                ' Value needs at least 13 items; with fewer, the index error lands in the empty
                ' Catch after the earlier entries were copied and before any save.
                For i = 0 To 12
                    y(i) = Value(i)

                Next
                ' Saving is a second pass, so the file is written only after all 13 entries have
                ' been copied.
                For i = 0 To 12
                    _settings.SaveSettingStr("Fields", CStr(i), CStr(y(i)))
                Next

            Catch exp As Exception

            End Try


        End Set
    End Property
End Class


Public Class Users
    Dim _settings As clsXML.Settings
    Dim MyUser As String
    Dim MyCompany As String

    Public Sub New(ByVal _UserName As String, ByVal _CompanyName As String)
        MyUser = _UserName
        MyCompany = _CompanyName
        ' Refresh has to run before any property is used, because every get and set goes through
        ' _settings.
        Refresh()
    End Sub
    Sub Refresh()
        ' All users of one company share this file, with each user stored as a section named by
        ' MyUser.
        _settings = New clsXML.Settings("Settings", GetClientsPath() & "\" & MyCompany & "_Users.xml")
    End Sub
    Function GetSetting(ByVal Setting As String) As String
        ' A missing key comes back as the empty string passed as default.
        Return _settings.GetSettingStr(MyUser, Setting, "")
    End Function
    ''' <summary>
    ''' Declared with no return type and no Return, so under Option Strict Off it returns Nothing;
    ''' it is called only for the save.
    ''' </summary>
    Function SetSetting(ByVal Setting As String, ByVal value As String)
        _settings.SaveSettingStr(MyUser, Setting, value)
    End Function
    Public Sub DeleteUser(ByVal UserName As String)
        ' Removes the node named by the argument, which need not be the current MyUser.
        _settings.DeleteNode(UserName)
    End Sub
    Public Property UserName()
        Get
            Return GetSetting("UserName")
        End Get
        Set(ByVal value)
            ' Writes nothing to the file; it only switches which section later reads and writes
            ' use, while the getter reads the stored "UserName" key.
            MyUser = value
        End Set
    End Property
    Public Property FirstName()
        Get
            Return GetSetting("FirstName")
        End Get
        Set(ByVal value)
            SetSetting("FirstName", value)
        End Set
    End Property
    Public Property Domain()
        Get
            Return GetSetting("Domain")
        End Get
        Set(ByVal value)
            SetSetting("Domain", value)
        End Set
    End Property
    Public Property Notes()
        Get
            Return GetSetting("Notes")
        End Get
        Set(ByVal value)
            SetSetting("Notes", value)
        End Set
    End Property
    Public Property LastName()
        Get
            Return GetSetting("LastName")
        End Get
        Set(ByVal value)
            SetSetting("LastName", value)
        End Set
    End Property
    Public Property Initials()
        Get
            Return GetSetting("Initials")
        End Get
        Set(ByVal value)
            SetSetting("Initials", value)
        End Set
    End Property
    Public Property Description()
        Get
            Return GetSetting("Description")
        End Get
        Set(ByVal value)
            SetSetting("Description", value)
        End Set
    End Property
    Public Property Title()
        Get
            Return GetSetting("Title")
        End Get
        Set(ByVal value)
            SetSetting("Title", value)
        End Set
    End Property
    Public Property Department()
        Get
            Return GetSetting("Department")
        End Get
        Set(ByVal value)
            SetSetting("Department", value)
        End Set
    End Property
    Public Property Company()
        Get
            Return GetSetting("Company")
        End Get
        Set(ByVal value)
            SetSetting("Company", value)
        End Set
    End Property
    Public Property Telephone()
        Get
            Return GetSetting("Telephone")
        End Get
        Set(ByVal value)
            SetSetting("Telephone", value)
        End Set
    End Property
    Public Property EmailAddress()
        Get
            Return GetSetting("EmailAddress")
        End Get
        Set(ByVal value)
            SetSetting("EmailAddress", value)
        End Set
    End Property
End Class
Public Class Company
    Dim _settings As clsXML.Settings
    Dim MyCompany As String
    Public Sub New(ByVal _CompanyName As String)
        MyCompany = _CompanyName
        Refresh()
    End Sub
    Public Sub RenameCompany(ByVal NewName As String)

        Try
            ' The target Company_ file is deleted first because File.Move throws when the
            ' destination exists; File.Delete does not throw for a missing file, and other errors
            ' are ignored.
            IO.File.Delete(GetClientsPath() & "\Company_" & NewName & ".xml")
        Catch ex As Exception

        End Try
        Try
            ' The Company_ file and the "<company>_Users.xml" file are moved. If a move fails, the
            ' error is ignored.
            IO.File.Move(GetClientsPath() & "\Company_" & MyCompany & ".xml", GetClientsPath() & "\Company_" & NewName & ".xml")
        Catch ex As Exception

        End Try
        Try
            IO.File.Move(GetClientsPath() & "\" & MyCompany & "_Users.xml", GetClientsPath() & "\" & NewName & "_Users.xml")
        Catch ex As Exception

        End Try

        ' MyCompany changes even if the moves failed, and Refresh then opens the settings at the
        ' path built from the new name.
        MyCompany = NewName
        Refresh()
    End Sub
    Sub Refresh()
        _settings = New clsXML.Settings("Settings", GetClientsPath() & "\Company_" & MyCompany & ".xml")
    End Sub
    Function GetSetting(ByVal Setting As String) As String
        ' The section is named after the company, just as Users names its section after the user.
        Return _settings.GetSettingStr(MyCompany, Setting, "")
    End Function
    Function SetSetting(ByVal Setting As String, ByVal value As String)
        _settings.SaveSettingStr(MyCompany, Setting, value)
    End Function

    Function EnumerateUsers() As String()
        ' Opens the users file apart from _settings; since Users stores each user as its own
        ' section, the section names returned are the user names.
        Dim U As New clsXML.Settings("Settings", GetClientsPath() & "\" & MyCompany & "_Users.xml")
        Return U.GetSectionNames
    End Function
    ''' <summary>
    ''' This and the properties below are untyped Object pass-throughs to one key each in the
    ''' company's section.
    ''' </summary>
    Public Property Country()
        Get
            Return GetSetting("Country")
        End Get
        Set(ByVal value)
            SetSetting("Country", value)
        End Set
    End Property
    Public Property Notes()
        Get
            Return GetSetting("Notes")
        End Get
        Set(ByVal value)
            SetSetting("Notes", value)
        End Set
    End Property
    Public Property Zip()
        Get
            Return GetSetting("Zip")
        End Get
        Set(ByVal value)
            SetSetting("Zip", value)
        End Set
    End Property
    Public Property WebPage()
        Get
            Return GetSetting("WebPage")
        End Get
        Set(ByVal value)
            SetSetting("WebPage", value)
        End Set
    End Property
    Public Property Street()
        Get
            Return GetSetting("Street")
        End Get
        Set(ByVal value)
            SetSetting("Street", value)
        End Set
    End Property
    Public Property City()
        Get
            Return GetSetting("City")
        End Get
        Set(ByVal value)
            SetSetting("City", value)
        End Set
    End Property
    Public Property State()
        Get
            Return GetSetting("State")
        End Get
        Set(ByVal value)
            SetSetting("State", value)
        End Set
    End Property
    Public Property Telephone()
        Get
            Return GetSetting("Telephone")
        End Get
        Set(ByVal value)
            SetSetting("Telephone", value)
        End Set
    End Property
    Public Property Fax()
        Get
            Return GetSetting("Fax")
        End Get
        Set(ByVal value)
            SetSetting("Fax", value)
        End Set
    End Property
End Class
End Namespace
