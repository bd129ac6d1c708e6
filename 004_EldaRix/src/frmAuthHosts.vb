''' <summary>
''' Adds or edits one authorised host of a deployment profile (frmDeployEditor's Connections
''' tab). The entry is written as the VNC server's Hosts list holds it: an action (+ accept,
''' - reject, ? ask the user) followed by address/mask, e.g. +192.168.1.0/255.255.255.0. The
''' editor waits until emask is set, so the form only sets it (OK, or Cancel while editing) and
''' the caller closes it.
''' </summary>
Public Class frmAuthHosts
    Public emask As String = ""
    Private OrigHost As String = ""
    Private Editing As Boolean = False

    ''' <summary>
    ''' Loads an existing entry into the boxes and shows the form; Cancel then hands the entry
    ''' back unchanged.
    ''' </summary>
    Public Sub EditHost(ByVal Host As String)
        OrigHost = Host
        Editing = True
        cmdCancel.Visible = True
        Dim Entry As String = Trim(Host)
        If Entry <> "" AndAlso InStr("+-?", Entry.Substring(0, 1)) > 0 Then
            cmbAction.SelectedIndex = InStr("+-?", Entry.Substring(0, 1)) - 1
            Entry = Entry.Substring(1)
        End If
        Dim Parts() As String = Split(Entry, "/")
        ipAddress.SetIP(Parts(0))
        If UBound(Parts) > 0 Then ipMask.SetIP(Parts(1))
        Me.Text = "Edit Authorized Host"
        Me.Show()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If Not IsFull(ipAddress) Then
            MsgBox("Please enter all four parts of the address.", MsgBoxStyle.Exclamation, "Authorized Host")
            Exit Sub
        End If
        ' No mask means this one address only.
        Dim Mask As String = "255.255.255.255"
        If IsFull(ipMask) Then Mask = ipMask.IPAddress
        emask = Mid("+-?", cmbAction.SelectedIndex + 1, 1) & ipAddress.IPAddress & "/" & Mask
        DW("Authorized host set to " & emask)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        emask = OrigHost
    End Sub

    ''' <summary>
    ''' While adding, the editor waits for an entry, so the window stays open until OK is pressed.
    ''' </summary>
    Private Sub frmAuthHosts_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If emask = "" And e.CloseReason = CloseReason.UserClosing Then
            If Editing Then
                emask = OrigHost
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    Private Shared Function IsFull(ByVal Box As IP_Mask) As Boolean
        Return IsNumeric(Box.IP1) And IsNumeric(Box.IP2) And IsNumeric(Box.IP3) And IsNumeric(Box.IP4)
    End Function
End Class
