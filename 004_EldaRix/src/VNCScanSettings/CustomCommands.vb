Namespace VNCScanSettings
''' <summary>
''' The custom commands in commands.xml, one section per command named after it, with the keys
''' frmAddCommand writes: Name, Command, Folder and commandwindowopen.
''' </summary>
Public Class CustomCommands
    Private CC As clsXML.Settings

    Public Sub New()
        CC = New clsXML.Settings("Commands", GetCommandsPath)
    End Sub

    Public Function GetSettingstr(ByVal CommandName As String, ByVal Key As String, ByVal DefaultValue As String) As String
        Return CC.GetSettingStr(CommandName, Key, DefaultValue)
    End Function

    ''' <summary>
    ''' A command saved under a name that already exists replaces that command.
    ''' </summary>
    Public Sub AddCommand(ByVal CommandLine As String, ByVal CommandName As String, ByVal Subfolder As String, ByVal KeepOpen As Boolean)
        CC.SaveSettingStr(CommandName, "Name", CommandName)
        CC.SaveSettingStr(CommandName, "Command", CommandLine)
        CC.SaveSettingStr(CommandName, "Folder", Subfolder)
        CC.SaveSettingStr(CommandName, "commandwindowopen", KeepOpen.ToString)
    End Sub
End Class
End Namespace
