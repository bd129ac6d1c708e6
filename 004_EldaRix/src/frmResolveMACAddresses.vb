''' <summary>
''' Looks up and stores the MAC address of computers of a group: New(names, group) then Go() for
''' the given names; New() lets the user pick a group and resolves all of its computers
''' (frmResolveMac is this form under its other name). Each address comes from
''' clsNetwork.clsStuff.GetMac and is stored with gComputer.Mac; the all-zero answer means not found.
''' </summary>
Public Class frmResolveMACAddresses

    Private Names As ArrayList
    Private GroupName As String = ""
    Private Running As Boolean = False

    Public Sub New()
        InitializeComponent()
        Try
            Dim Groups(,) As String = PS.GetGroups
            For q As Integer = 0 To UBound(Groups, 1)
                If Groups(q, 0) <> "" Then cmbGroups.Items.Add(Groups(q, 0))
            Next
            If cmbGroups.Items.Count > 0 Then cmbGroups.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub

    Public Sub New(ByVal _Names As ArrayList, ByVal _GroupName As String)
        Me.New()
        Names = _Names
        GroupName = _GroupName
        If Not cmbGroups.Items.Contains(GroupName) Then cmbGroups.Items.Add(GroupName)
        cmbGroups.Text = GroupName
        cmbGroups.Enabled = False
    End Sub

    ''' <summary>
    ''' Resolves each name in turn, listing the results as it goes.
    ''' </summary>
    Public Sub Go()
        If Running Or Names Is Nothing Then Exit Sub
        Running = True
        cmdGo.Enabled = False
        lstMacs.Items.Clear()
        ProgressBar1.Maximum = Math.Max(Names.Count, 1)
        ProgressBar1.Value = 0
        Dim Found As Integer = 0
        For Each n As Object In Names
            Dim HostName As String = CStr(n)
            Dim itm As New ListViewItem(HostName)
            Try
                lblStatus.Text = "Resolving " & HostName & "..."
                Application.DoEvents()
                Dim IP As String = gComputer.IPAddress(HostName, GroupName)
                If IP = "" Or IP = "..." Or IP = "0.0.0.0" Then IP = Selrolio.CoolStuff.ResolveToIP(HostName)
                Dim MAC As String = Replace(clsNetwork.clsStuff.GetMac(IP), ":", "-")
                itm.SubItems.Add(IP)
                If MAC <> "" And MAC <> "00-00-00-00-00-00" Then
                    gComputer.Mac(HostName, GroupName) = MAC
                    itm.SubItems.Add(MAC)
                    Found += 1
                Else
                    itm.SubItems.Add("not found")
                End If
            Catch ex As Exception
                DW("Error resolving the MAC address of " & HostName & ": " & ex.Message)
                itm.SubItems.Add("error")
            End Try
            lstMacs.Items.Add(itm)
            ProgressBar1.Value = Math.Min(ProgressBar1.Value + 1, ProgressBar1.Maximum)
        Next
        lblStatus.Text = Found & " of " & Names.Count & " MAC addresses found and stored."
        Running = False
        cmdGo.Enabled = cmbGroups.Enabled
    End Sub

    Private Sub cmdGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGo.Click
        If cmbGroups.Text = "" Then Exit Sub
        GroupName = cmbGroups.Text
        Names = GroupSettings.GetComputerNames_AL(GroupName)
        Go()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
