Imports System.Management

''' <summary>
''' The running processes of one computer, read over WMI (Win32_Process) with the credentials
''' stored for it, refreshed on request, with ending the chosen one.
''' </summary>
Public Class frmProcesses
    Private mComputer As String = ""
    Private mGroup As String = ""

    Public Sub OpenComputer(ByVal Computer As String, ByVal GroupName As String)
        mComputer = Computer
        mGroup = GroupName
        Me.Text = "Processes on " & Computer
        RefreshProcesses()
    End Sub

    ''' <summary>
    ''' The computer's cimv2 scope, with its stored user and password when both are set, as
    ''' clsNetworkManagement connects.
    ''' </summary>
    Private Function GetScope() As ManagementScope
        Dim thePath As String = "\\" & mComputer & "\root\cimv2"
        Dim myValues() As String = GetUserName(mGroup, mComputer)
        If myValues(0) <> "" And myValues(1) <> "" Then
            Dim myConnection As New ConnectionOptions()
            myConnection.Username = myValues(0)
            myConnection.Password = myValues(1)
            Return New ManagementScope(thePath, myConnection)
        End If
        Return New ManagementScope(thePath)
    End Function

    Private Sub RefreshProcesses()
        lstProcesses.Items.Clear()
        If mComputer = "" Then Exit Sub
        lblStatus.Text = "Reading the processes of " & mComputer & "..."
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Try
            Dim mySearcher As New ManagementObjectSearcher(GetScope(), New ObjectQuery("SELECT Name, ProcessId, WorkingSetSize, ExecutablePath FROM Win32_Process"))
            For Each P As ManagementObject In mySearcher.Get()
                Dim itm As New ListViewItem(CStr(P("Name")))
                itm.SubItems.Add(CStr(P("ProcessId")))
                itm.SubItems.Add(Format(Val(CStr(P("WorkingSetSize"))) / 1024, "#,##0") & " K")
                itm.SubItems.Add(CStr(P("ExecutablePath")) & "")
                itm.Tag = CUInt(P("ProcessId"))
                lstProcesses.Items.Add(itm)
            Next
            lblStatus.Text = lstProcesses.Items.Count & " processes on " & mComputer
        Catch ex As Exception
            lblStatus.Text = "Could not read the processes of " & mComputer & ": " & ex.Message
            DW("frmProcesses " & mComputer & ": " & ex.ToString)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        RefreshProcesses()
    End Sub

    Private Sub cmdEndProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEndProcess.Click
        If lstProcesses.SelectedItems.Count = 0 Then Exit Sub
        Dim itm As ListViewItem = lstProcesses.SelectedItems(0)
        If MsgBox("End " & itm.Text & " (" & itm.SubItems(1).Text & ") on " & mComputer & "?", MsgBoxStyle.YesNo, "End Process") <> MsgBoxResult.Yes Then Exit Sub
        Try
            Dim mySearcher As New ManagementObjectSearcher(GetScope(), New ObjectQuery("SELECT * FROM Win32_Process WHERE ProcessId = " & CUInt(itm.Tag)))
            For Each P As ManagementObject In mySearcher.Get()
                ' Win32_Process.Terminate returns 0 on success.
                Dim returnValue As UInt32 = CType(P.InvokeMethod("Terminate", Nothing), UInt32)
                If returnValue = 0 Then
                    lblStatus.Text = "Ended " & itm.Text & " on " & mComputer
                Else
                    lblStatus.Text = "Could not end " & itm.Text & " (code " & returnValue & ")"
                End If
                DW(lblStatus.Text)
            Next
        Catch ex As Exception
            lblStatus.Text = "Could not end " & itm.Text & ": " & ex.Message
            DW("frmProcesses " & mComputer & ": " & ex.ToString)
            Exit Sub
        End Try
        RefreshProcesses()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
