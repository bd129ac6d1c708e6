Imports System.Net.NetworkInformation
''' <summary>
''' Pings one host once a second and lists each reply. With "when the host answers" ticked
''' (RunCommandOnUp), the first answer raises the chosen action once: ConnectVNC, ConnectRDP or
''' RunCommand with a custom command's name (commands.xml).
''' </summary>
Public Class frmPing

    Public Event ConnectVNC(ByVal HostName As String, ByVal groupName As String)
    Public Event ConnectRDP(ByVal HostName As String, ByVal groupName As String)
    Public Event RunCommand(ByVal HostName As String, ByVal groupName As String, ByVal CommandName As String)

    Private Const ActionVNC As String = "Connect with VNC"
    Private Const ActionRDP As String = "Connect with Remote Desktop"

    Private MyAddress As String
    Private MyHost As String
    Private MyGroup As String
    Private WithEvents Pinger As Ping
    Private Busy As Boolean = False
    Private Sent As Integer = 0
    Private Answered As Integer = 0

    Public Sub New(ByVal Address As String, ByVal HostName As String, ByVal GroupName As String)
        InitializeComponent()
        MyAddress = If(Address = "", HostName, Address)
        MyHost = If(HostName = "", Address, HostName)
        MyGroup = GroupName
        Me.Text = "Ping " & MyHost
        lblHost.Text = "Pinging " & MyHost & If(MyAddress <> MyHost, " (" & MyAddress & ")", "")
        FillActions()
    End Sub

    ''' <summary>
    ''' Ticks "when the host answers": the first reply then runs the chosen action once.
    ''' </summary>
    Public Property RunCommandOnUp() As Boolean
        Get
            Return chkOnUp.Checked
        End Get
        Set(ByVal value As Boolean)
            chkOnUp.Checked = value
        End Set
    End Property

    Private Sub FillActions()
        cmbAction.Items.Clear()
        cmbAction.Items.Add(ActionVNC)
        cmbAction.Items.Add(ActionRDP)
        Try
            Dim Commands As New clsXML.Settings("Commands", GetCommandsPath)
            For Each s As String In Commands.GetSectionNames
                If Commands.GetSettingStr(s, "Name", "") <> "" Then cmbAction.Items.Add(Commands.GetSettingStr(s, "Name", ""))
            Next
        Catch ex As Exception
            DW("frmPing: reading commands: " & ex.Message)
        End Try
        cmbAction.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Begins pinging; it goes on until the window closes or Stop is clicked.
    ''' </summary>
    Public Sub Start()
        If Pinger Is Nothing Then Pinger = New Ping
        cmdStop.Text = "Stop"
        tmPing.Start()
        SendPing()
    End Sub

    Private Sub SendPing()
        If Busy Or Pinger Is Nothing Then Exit Sub
        Busy = True
        Sent += 1
        Try
            Pinger.SendAsync(MyAddress, 1000, Nothing)
        Catch ex As Exception
            Busy = False
            AddLine("Ping " & MyAddress & " failed: " & ex.Message)
        End Try
    End Sub

    Private Sub tmPing_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmPing.Tick
        SendPing()
    End Sub

    Private Sub Pinger_PingCompleted(ByVal sender As Object, ByVal e As PingCompletedEventArgs) Handles Pinger.PingCompleted
        Busy = False
        If Me.IsDisposed Then Exit Sub
        If e.Cancelled Then Exit Sub
        If e.Error IsNot Nothing Then
            AddLine("Ping " & MyAddress & ": " & If(e.Error.InnerException IsNot Nothing, e.Error.InnerException.Message, e.Error.Message))
        ElseIf e.Reply.Status = IPStatus.Success Then
            Answered += 1
            AddLine("Reply from " & e.Reply.Address.ToString & ": time=" & e.Reply.RoundtripTime & "ms")
            HostIsUp()
        Else
            AddLine("No reply from " & MyAddress & " (" & e.Reply.Status.ToString & ")")
        End If
        lblStatus.Text = Sent & " sent, " & Answered & " answered"
    End Sub

    ''' <summary>
    ''' Runs the chosen action once and clears the tick, so later replies only show.
    ''' </summary>
    Private Sub HostIsUp()
        If Not chkOnUp.Checked Then Exit Sub
        chkOnUp.Checked = False
        Dim Action As String = CStr(cmbAction.SelectedItem)
        DW("frmPing: " & MyHost & " answers, running " & Action)
        Try
            Select Case Action
                Case ActionVNC
                    RaiseEvent ConnectVNC(MyHost, MyGroup)
                Case ActionRDP
                    RaiseEvent ConnectRDP(MyHost, MyGroup)
                Case Else
                    RaiseEvent RunCommand(MyHost, MyGroup, Action)
            End Select
        Catch ex As Exception
            DW("frmPing action: " & ex.ToString)
        End Try
    End Sub

    Private Sub AddLine(ByVal Text As String)
        lstReplies.Items.Add(Now.ToLongTimeString & "  " & Text)
        ' Only the last 500 lines are kept.
        If lstReplies.Items.Count > 500 Then lstReplies.Items.RemoveAt(0)
        lstReplies.TopIndex = lstReplies.Items.Count - 1
    End Sub

    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        If tmPing.Enabled Then
            tmPing.Stop()
            cmdStop.Text = "Start"
        Else
            Start()
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmPing_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        tmPing.Stop()
        Try
            If Pinger IsNot Nothing Then
                Pinger.SendAsyncCancel()
                Pinger.Dispose()
            End If
        Catch ex As Exception
        End Try
        Pinger = Nothing
    End Sub
End Class
