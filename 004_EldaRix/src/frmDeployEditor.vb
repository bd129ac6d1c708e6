' Declares the form's per-instance state and binds two native vp.dll routines that convert VNC
' passwords between scrambled and plain form. The fields hold profile, host, folder and password
' values that the class's members share.
Imports System.Management
Partial Public Class frmDeployEditor
    Dim rKey As Microsoft.Win32.RegistryKey
    ''' <summary>
    ''' Like every String field here, these start as Nothing until assigned.
    ''' </summary>
    Dim mPass As String, mPath As String
    Dim Hosts As String
    Public MyProfileName As String
    Private MyComputers() As String
    Dim mComputers As ArrayList
    Dim DWD As String
    Dim SettingsFile As clsXML.Settings
    ''' <summary>
    ''' Starts as False, since a Boolean field defaults to False.
    ''' </summary>
    Dim IsEditing As Boolean
    Dim UltraIni As String
    Dim Flavor As String
    Dim RegFile As String
    Dim MyProfileFolder As String
    Dim AllProfilesFolder As String
    Dim PushPathFolder As String
    Dim OrigPassword As String
    Dim OrigControlPassword As String

    ' <summary>
    ' Encrypts (scrambles) an (unencrypted) password.
    ' </summary>
    Declare Function vncEncryptPasswd Lib "vp.dll" _
       (ByVal encryptedPasswd() As Byte, ByRef _passwd As String) As String

    ' <summary>
    ' Decrypts a vnc connection password.
    ' <param>Encrypted password.</param>
    ' <returns>Unencrypted password.</returns>
    ' </summary>
    Declare Function vncDecryptPasswd Lib "vp.dll" _
       (ByVal encryptedPasswd() As Char) As String

End Class
