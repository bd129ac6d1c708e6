Namespace VNCScanSettings
''' <summary>
''' A group's place in the group list, as RankSorter orders it.
''' </summary>
Public Class GroupRanks
    Public Rank As Integer
End Class

''' <summary>
''' One computer's stored values, as ClientSettings.SetSettings writes them to tblComputers.
''' </summary>
Public Class ComputerProps
    Public HostName As String = ""
    Public IPAddress As String = ""
    Public Mac As String = ""
    Public LastUser As String = ""
    Public Comments As String = ""
    Public FoundVNC As String = ""
    Public HasRDP As String = ""
    Public Online As String = ""
    Public LastPolled As String = ""
    Public LastUp As String = ""
    Public PortNum As String = ""
End Class
End Namespace
