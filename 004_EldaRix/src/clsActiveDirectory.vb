Imports System.DirectoryServices

''' <summary>
''' Active Directory look-ups, bound as the stored Windows account when there is one (as
''' frmImportAD does), else as the current user.
''' </summary>
Public Class clsActiveDirectory
    Public Event FoundOne(ByVal ComputerName As String, ByVal IPAddress As String, ByVal DomainName As String, ByVal Comments As String)

    ''' <summary>
    ''' Set True to stop GetComputers after the computer it is handling.
    ''' </summary>
    Public Cancel As Boolean = False

    ''' <summary>
    ''' Every computer object under LDAP://DomainName (a domain or an OU path). Each one is raised
    ''' through FoundOne and returned as a ListViewItem: text the name, sub-items the resolved
    ''' address ("" when it doesn't resolve) and the description.
    ''' </summary>
    Public Function GetComputers(ByVal DomainName As String) As ArrayList
        Dim Found As New ArrayList
        Cancel = False
        Try
            Dim Search As DirectorySearcher = NewSearcher(DomainName, "(&(objectClass=computer)(objectCategory=computer))")
            Search.PageSize = 1000
            Search.SizeLimit = 100000
            Search.Sort.PropertyName = "Name"
            Dim Results As System.DirectoryServices.SearchResultCollection = Search.FindAll
            For Each Result As SearchResult In Results
                If Cancel Then Exit For
                Dim Name As String = First(Result, "Name")
                If Name <> "" Then
                    Dim IP As String = Selrolio.CoolStuff.ResolveToIP(Name)
                    If IP = Name Then IP = ""
                    Dim Desc As String = First(Result, "description")
                    Dim Item As New ListViewItem(Name)
                    Item.SubItems.Add(IP)
                    Item.SubItems.Add(Desc)
                    Found.Add(Item)
                    RaiseEvent FoundOne(Name, IP, DomainName, Desc)
                End If
            Next
            Results.Dispose()
        Catch ex As Exception
            DW("Active Directory search of " & DomainName & " failed: " & ex.ToString)
        End Try
        Return Found
    End Function

    ''' <summary>
    ''' The description of the computer HostName under LDAP://ADPath, "" when there is none. A
    ''' dotted name is looked up by its first part.
    ''' </summary>
    Public Function GetADDesc(ByVal HostName As String, ByVal ADPath As String) As String
        Dim Name As String = HostName
        If Not clsGeneral.IsRealIP(Name) And InStr(Name, ".") > 0 Then Name = Left(Name, InStr(Name, ".") - 1)
        Try
            Dim Search As DirectorySearcher = NewSearcher(ADPath, "(&(objectCategory=computer)(name=" & LdapEscape(Name) & "))")
            Dim Result As SearchResult = Search.FindOne
            If Result IsNot Nothing Then Return First(Result, "description")
        Catch ex As Exception
            DW("Active Directory description of " & HostName & " failed: " & ex.ToString)
        End Try
        Return ""
    End Function

    Private Function NewSearcher(ByVal Path As String, ByVal Filter As String) As DirectorySearcher
        Dim Entry As New DirectoryEntry("LDAP://" & Path)
        If PS.WindowsUserName <> "" And PS.WindowsPassword <> "" Then
            Entry.Username = PS.WindowsUserName
            Entry.Password = Decrypt(PS.WindowsPassword, PS.WindowsUserName)
        End If
        Dim Search As New DirectorySearcher(Entry)
        Search.Filter = Filter
        Search.SearchScope = SearchScope.Subtree
        Search.PropertiesToLoad.Add("Name")
        Search.PropertiesToLoad.Add("description")
        Return Search
    End Function

    Private Shared Function First(ByVal Result As SearchResult, ByVal PropertyName As String) As String
        If Result.Properties(PropertyName).Count = 0 Then Return ""
        Return CStr(Result.Properties(PropertyName).Item(0))
    End Function

    ''' <summary>
    ''' Escapes the characters that have a meaning in an LDAP filter value.
    ''' </summary>
    Private Shared Function LdapEscape(ByVal Value As String) As String
        Return Value.Replace("\", "\5c").Replace("*", "\2a").Replace("(", "\28").Replace(")", "\29").Replace(Chr(0), "\00")
    End Function
End Class
