''' <summary>
''' Turns Remote Desktop on for one computer with the routines of frmComputerProperties (the
''' Terminal Server registry values, then the services restart), on a properties form that is
''' never shown; their progress lines are listed here.
''' </summary>
Public Class frmEnableRDP
    Private mComputer As String

    Public Sub New(ByVal Computer As String)
        InitializeComponent()
        mComputer = Computer
        Me.Text = "Enable Remote Desktop on " & Computer
    End Sub

    Private Sub frmEnableRDP_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        lstStatus.Items.Add("Enabling Remote Desktop on " & mComputer)
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim Props As New frmComputerProperties
        Try
            GlobalAuth(mComputer, SelectedGroup)
            Props.IP1.Value = mComputer
            Props.EnableTS()
            Props.RestartTS()
        Catch ex As Exception
            Props.lstEnableStatus.Items.Add(ex.Message)
            DW("frmEnableRDP " & mComputer & ": " & ex.ToString)
        End Try
        For Each Line As Object In Props.lstEnableStatus.Items
            lstStatus.Items.Add(Line)
        Next
        lstStatus.Items.Add("Done.  A reboot may be required.")
        Try
            Props.Dispose()
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
        cmdClose.Enabled = True
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
