''' <summary>
''' Licence state shared by frmMain, frmAbout, frmPleaseRegister and frmRegister, and the key-check
''' helpers they call. The key algorithm is not in the program's files and none is invented here:
''' every check refuses every key, so the program runs as a trial and the trial check, its nag and
''' its expiry decide as written.
''' </summary>
Module mSN

    Public DaysLeft As Integer
    Public Expires As Date
    Public Registered As Boolean
    Public rg As Boolean
    Public UpgDate As Integer
    Public UpgradesTill As Date
    Public BuildDate As Date
    Public LatestVerson As String = ""
    Public CheckUpdate As Boolean
    ''' <summary>
    ''' A hidden value of the key check: declared empty, nothing decoded.
    ''' </summary>
    Public d3 As String = ""

    ''' <summary>
    ''' Refuses every key.
    ''' </summary>
    Public Function ValidSN(ByVal Key As String) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Gives no name part and a length no name has (-1), so the length test refuses every key.
    ''' </summary>
    Public Function GetName(ByVal SerialNumber As String, ByRef NameLength As Integer) As String
        NameLength = -1
        Return ""
    End Function

    ''' <summary>
    ''' Keeps nothing.
    ''' </summary>
    Public Sub GSN(ByVal Text As String)
    End Sub

    ''' <summary>
    ''' A length no name has, so the length test refuses every key.
    ''' </summary>
    Public Function Ieft() As Integer
        Return -1
    End Function

    ''' <summary>
    ''' Refuses every key.
    ''' </summary>
    Public Function Corr(ByVal Text As String) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' The first Length characters of Text (all of it when shorter; "" for Nothing).
    ''' </summary>
    Public Function GetLeft(ByVal Text As String, ByVal Length As Integer) As String
        Return Strings.Left(Text, Length)
    End Function

    ''' <summary>
    ''' The last Length characters of Text, e.g. GetRight("1/4", 1) = "4" for PS.ThumbnailSize.
    ''' </summary>
    Public Function GetRight(ByVal Text As String, ByVal Length As Integer) As String
        Return Strings.Right(Text, Length)
    End Function

End Module
