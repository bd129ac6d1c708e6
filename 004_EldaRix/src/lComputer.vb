''' <summary>
''' One computer picked in frmMain's lists: Address is what to connect to (the IP address when
''' UseIP is set, else the host name).
''' </summary>
Public Structure lComputer
    Public HostName As String
    Public IPAddress As String
    Public Address As String
    Public Comment As String
    Public Pinged As Boolean
    Public UseIP As Boolean
End Structure

''' <summary>
''' One open connection in frmMain.ActiveConnections.
''' </summary>
Public Class LiveConnectionType
End Class
