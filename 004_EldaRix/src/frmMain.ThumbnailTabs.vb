' Manages the tabs in RightTab: thumbnail tabs, which persist as tm_<tab text>.ini files in the
' application's startup folder, and remote desktop tabs. LoadExistingThumbnailTabs makes one tab
' per such file and wires each container's events back to form methods, so a container's
' ShouldClose event ends in CloseThumbnailTab. That method acts on whichever tab is selected and
' may delete its ini file. Smaller helpers read lang.ini keys, delete lock files, rebuild the
' custom-commands menu from cmbCommands, open a remote desktop tab configured from PS, and test
' the OS version.
Imports System.Net.NetworkInformation
Imports System.Security.Permissions
Imports System
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Web
Imports DevComponents.DotNetBar
Imports System.Drawing
Imports PureComponents.EntrySet
Imports PureComponents.ActionSet
Imports Tulpep.ActiveDirectoryObjectPicker
Imports System.Net.Mail
Imports clsSelrolioNetworking
Imports System.Timers
Imports MSTSCLib
Imports AxMSTSCLib

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Other Code"
#End Region

    ''' <summary>
    ''' Works on RightTab.SelectedTab rather than on a tab looked up by name, so the tab to close
    ''' must be the selected one when this runs.
    ''' </summary>
    Private Sub CloseThumbnailTab(ByVal Name As String)


        Try
            Dim intResults As MsgBoxResult = MsgBox("Would you like to save this data so that the thumbnails are reloaded the next time that VENM Console starts?", MsgBoxStyle.YesNo, "Save Thumbnail Tab Data?")
            If intResults = MsgBoxResult.No Then
                Try
                    ' The file name is built the same way LoadExistingThumbnailTabs parses it: a
                    ' tab titled "Servers" maps to tm_Servers.ini, so deleting it keeps the tab
                    ' from coming back on the next load.
                    File.Delete(Application.StartupPath & "\" & "tm" & "_" & Me.RightTab.SelectedTab.Text & ".ini")
                Catch ex As Exception
                    MsgBox("The saved thumbnail data could not be deleted." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Save Thumbnail Tab Data?")
                End Try
                ' The tab is closed whether or not the delete worked.
                Try
                    CType(Me.RightTab.SelectedTab.AttachedControl.Controls(0), clsThumbNail.ThumbnailContainer).Close()
                    Me.RightTab.Tabs.Remove(Me.RightTab.SelectedTab)
                Catch ex As Exception
                    DW(ex.ToString)
                End Try
            Else

                Try
                    ' Answering Yes only closes the tab and leaves its ini file in place for the
                    ' next load; failures here are ignored silently.
                    CType(Me.RightTab.SelectedTab.AttachedControl.Controls(0), clsThumbNail.ThumbnailContainer).Close()
                    Me.RightTab.Tabs.Remove(Me.RightTab.SelectedTab)
                Catch ex As Exception

                End Try


            End If


            ' After a close, the selection falls back to the first tab.
            Me.RightTab.SelectedTabIndex = 0
        Catch ex As Exception

        End Try

    End Sub

    Private Sub LoadExistingThumbnailTabs()
        Try

            Dim di As New IO.DirectoryInfo(Application.StartupPath)
            Dim diar1 As IO.FileInfo() = di.GetFiles("tm_*.ini")
            Me.LiveLog.WriteEntry("Reloading your thumbnail tabs ...")
            ' UBound of an empty array is -1, so no matching files means no iterations.
            For i As Integer = 0 To UBound(diar1)
                Try

                    Dim tbNewTabItem As TabItem
                    Dim tabname As String = diar1(i).Name
                    ' Derives the tab title from the file name: "tm_Servers.ini" gives "Servers".
                    tabname = Replace(tabname, "tm" & "_", "")
                    tabname = Replace(tabname, ".ini", "")

                    tbNewTabItem = New TabItem()
                    tbNewTabItem.Text = tabname


                    Dim item As TabItem = Me.RightTab.CreateTab(tabname)
                    ' The Tag value "thumbnails" marks this tab as a thumbnail tab rather than a
                    ' remote desktop one.
                    item.Tag = "thumbnails"
                    item.Tooltip = "thumbnails"

                    Dim tp As TabControlPanel = item.AttachedControl
                    Try
                        Dim tn As clsThumbNail.ThumbnailContainer = New clsThumbNail.ThumbnailContainer(True, tabname, False, "")

                        ' The events are hooked before LoadThumbnails runs, so anything the
                        ' container raises while loading already reaches the form.
                        AddHandler tn.Connect, AddressOf TnConnect

                        AddHandler tn.GotoComputer, AddressOf tbGotoComputer


                        AddHandler tn.ShouldClose, AddressOf CloseThumbnailTab
                        AddHandler tn.dWrite, AddressOf DW

                        tn.LoadThumbnails()


                        tp.Controls.Add(tn)
                        tp.Controls(0).Dock = DockStyle.Fill
                        Try
                            Me.RightTab.SelectedTabIndex = RightTab.Tabs.Count - 1
                        Catch ex As Exception

                        End Try
                    Catch ex As Exception
                        ' A failure while building a container shows the exception and then ends
                        ' the whole application with End, not just this tab.
                        MsgBox(ex.ToString)
                        End
                    End Try

                Catch ex As Exception

                End Try

            Next i
            ' Each new tab is selected as it is created; the selection then returns to the first
            ' tab once all files are processed.
            Me.RightTab.SelectedTabIndex = 0


        Catch ex As Exception

        End Try
    End Sub

    Function GetLang(ByVal Key As String) As String
        Dim tempstring As String = ""
        Try
            ' Keys are looked up in the "frmMain" section; a missing key or any read error yields
            ' "".
            tempstring = ini2.INIRead(Application.StartupPath & "\lang.ini", "frmMain", Key, "")
        Catch ex As Exception

        End Try
        Return tempstring
    End Function

    Private Sub ClearLocks(ByVal Path As String)
        Try

            'LETS GRAB THE FILES ONLY ON THIS PATH
            Dim di As New IO.DirectoryInfo(Path)
            ' GetFiles with a pattern searches only the given folder, not its subfolders; each
            ' file's delete failure is ignored so the rest are still tried.
            Dim diar1 As IO.FileInfo() = di.GetFiles("*.lck")

            Try
                For i As Integer = 0 To UBound(diar1)
                    Try
                        File.Delete(diar1(i).FullName)
                    Catch ex As Exception

                    End Try

                Next i

            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ReloadClientsMenu()
        Try
            ' The custom commands (FillCommands' list) under one entry of the computer menu; each
            ' runs on the selection through CustomCommands.
            If mnuCustomCommands Is Nothing Then
                mnuCustomCommands = New ToolStripMenuItem("Custom Commands")
                ' The menu entry is created once and inserted just before
                ' ExecuteCommandToolStripMenuItem; later calls only refill its items.
                ClientsMenu.Items.Insert(ClientsMenu.Items.IndexOf(ExecuteCommandToolStripMenuItem), mnuCustomCommands)
            End If
            mnuCustomCommands.DropDownItems.Clear()
            For Each Command As String In cmbCommands.Items
                mnuCustomCommands.DropDownItems.Add(Command, Nothing, hndl)
            Next
            ' Hidden when cmbCommands is empty, so an empty submenu is never shown.
            mnuCustomCommands.Visible = mnuCustomCommands.DropDownItems.Count > 0

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns True for major version 5 only when the service pack string contains "3" (e.g.
    ''' "Service Pack 3"), and for any major version of 6 or higher. Major 5 with "Service Pack 2",
    ''' or any lower major version, reaches the final Else and returns False.
    ''' </summary>
    Private Function rdp6() As Boolean

        Dim nos As String = Environment.OSVersion.ServicePack
        Dim Version As String = Environment.OSVersion.Version.Major

        If Version = "5" And InStr(nos, "3") Then
            Return True
        End If

        If Version = "6" And Environment.OSVersion.Version.Minor = 1 Then
            Return True
        End If

        If Version = "6" Then
            Return True
        End If


        If Version = "6" And InStr(nos, "2") Then
            Return True
        End If


        If Version = "7" Then
            Return True
        End If

        If Version = "" Then
            Return True
        End If

        ' Val turns the string back into a number, e.g. major 10 gives Val("10") = 10 > 7.
        If Val(Version) > 7 Then
            Return True
        Else

            Return False
        End If


    End Function

    Private Sub QuickRDP(ByVal HostName As String, ByVal PortNum As Integer)


        If HostName = "" Then Exit Sub
        Dim strComputer As String = HostName
        ' PortNum is an Integer, so this string is never empty and RDPPort below is always
        ' assigned, e.g. 3389 becomes "3389".
        Dim strPortNum As String = PortNum
        tPage = RightTab.CreateTab(UCase(strComputer))
        Dim axRdp As New AxMsRdpClient7
        ' The ActiveX control is placed in the tab before any property is set; AxHost properties
        ' can only be reached once the control has been created.
        tPage.AttachedControl.Controls.Add(axRdp)

        Call PS.Flush()
        ' Only 0 to 3 pick a size; any other value leaves the control's default desktop size.
        Select Case CInt(Val(PS.RDP_Resolution))
            Case 0 'low 640x480
                axRdp.DesktopWidth = 640
                axRdp.DesktopHeight = 480
            Case 1 'standard 800x600
                axRdp.DesktopWidth = 800
                axRdp.DesktopHeight = 600
            Case 2 'med 1024x760
                axRdp.DesktopWidth = 1024
                axRdp.DesktopHeight = 760
            Case 3 'high 1280x1024
                axRdp.DesktopWidth = 1280
                axRdp.DesktopHeight = 1024

        End Select
        ' Errors while applying advanced settings are swallowed, so a failure leaves the remaining
        ' settings in this block unapplied while the connection still proceeds.
        Try

            axRdp.AdvancedSettings4.DisplayConnectionBar = True
            axRdp.AdvancedSettings2.SmartSizing = False
            axRdp.AdvancedSettings2.RedirectPorts = PS.RDP_RedirectPorts
            axRdp.AdvancedSettings2.RedirectPrinters = PS.RDP_RedirectPrinters
            axRdp.AdvancedSettings2.RedirectDrives = PS.RDP_RedirectDrives
            axRdp.AdvancedSettings2.EnableAutoReconnect = PS.RDP_Reconnect
            axRdp.AdvancedSettings2.MaxReconnectAttempts = PS.RDP_MaxAttempts
        Catch
        End Try

        Try
            Dim g As New clsGeneral
            If Not PS.RDP_Login = "" Then axRdp.UserName = PS.RDP_Login
            ' The password is set only when both login and password are stored, and it is
            ' decrypted using the login as the second argument.
            If Not PS.RDP_Password = "" And Not PS.RDP_Login = "" Then axRdp.AdvancedSettings.ClearTextPassword = Decrypt(PS.RDP_Password, PS.RDP_Login)

        Catch ex As Exception
        End Try

        axRdp.Dock = DockStyle.Fill


        axRdp.Server = strComputer
        If Not strPortNum = "" Then
            axRdp.AdvancedSettings2.RDPPort = strPortNum
        End If

        Dim FullScreenSetting As Boolean = PS.RDP_FullScreen
        axRdp.FullScreen = FullScreenSetting
        ' Errors raised by Connect or by the settings above are not caught here and reach the
        ' caller.
        axRdp.Connect()

        tPage.Visible = True
        tPage.Text = UCase(strComputer)
        RightTab.SelectedTabIndex = RightTab.Tabs.Count - 1


    End Sub

    ''' <summary>
    ''' Logs the OS version, then returns True for major 5 with exactly "Service Pack 3", for 6.0
    ''' with "Service Pack 1" or "Service Pack 2", for any 6.x with minor above 0, and for majors
    ''' above 6. Version 6.0 with no service pack returns False.
    ''' </summary>
    Private Function SP() As Boolean

        Dim Legal As Boolean = False

        DW("OS Major = " & Environment.OSVersion.Version.Major & "." & Environment.OSVersion.Version.Minor & " SP " & Environment.OSVersion.ServicePack)
        If Environment.OSVersion.Version.Major = 5 And Environment.OSVersion.ServicePack = "Service Pack 3" Then Legal = True
        If Environment.OSVersion.Version.Major = 6 And Environment.OSVersion.ServicePack = "Service Pack 1" Then Legal = True
        If Environment.OSVersion.Version.Major = 6 And Environment.OSVersion.ServicePack = "Service Pack 2" Then Legal = True

        If Environment.OSVersion.Version.Major = 6 And Environment.OSVersion.Version.Minor = "1" Then Legal = True

        If Environment.OSVersion.Version.Major > 6 Then Legal = True
        If Environment.OSVersion.Version.Major = 6 And Environment.OSVersion.Version.Minor > 0 Then Legal = True

        Return Legal
    End Function


#Region "Auto Generated Code"
#End Region

End Class
