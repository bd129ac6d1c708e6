''' <summary>
''' A dialog that assigns one launch action to every listed computer of a group. The constructor
''' keeps the address list and group name, and on load the list shows each address as a host name
''' looked up within that group. The action choices are four built-in entries followed by the named
''' entries in the Commands settings file. Set stores the chosen action and an override flag for
''' each host, raises Completed with the group name, and closes.
''' </summary>
Public Class frmConnectAction
    Public Canceled As Boolean = False
    Private ComputerNames As New ArrayList

    Private Groupname As String

    Public Event Completed(ByVal GroupName As String)

    Private Sub frmConnectAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillComputers()
        FillGroups()
    End Sub

    Sub New(ByVal _ComputerNames As ArrayList, ByVal _GroupName As String)
        ComputerNames = _ComputerNames
        Groupname = _GroupName

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub FillComputers()
        For Each itm As String In ComputerNames
            ' Empty entries are skipped, and each shown item uses image index 0.
            If itm <> "" Then
                lstComputers.Items.Add(GroupSettings.GetHostNameFromIP(itm, Groupname), 0)

            End If
        Next
    End Sub

    Private Sub FillGroups()
        cmbLaunchAction.Items.Clear()
        cmbLaunchAction.Items.Add("VNC Viewer")
        cmbLaunchAction.Items.Add("Terminal Services Client")
        cmbLaunchAction.Items.Add("Telnet (Putty)")
        cmbLaunchAction.Items.Add("SSH (Putty)")

        Dim WorkingSettings As clsXML.Settings
        Dim anArray As Array
        WorkingSettings = New clsXML.Settings("Commands", GetCommandsPath())
        anArray = WorkingSettings.GetSectionNames

        If anArray.Length > 0 Then
            Dim counter As Integer
            For counter = 0 To UBound(anArray) ' Loop through the array
                ' Sections with no Name or an empty Name are left out of the choices.
                If WorkingSettings.GetSettingStr(anArray(counter), "Name", "") <> "" Then
                    cmbLaunchAction.Items.Add(WorkingSettings.GetSettingStr(anArray(counter), "Name", ""))
                End If

            Next
        End If
    End Sub

    Private Sub cmdSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSet.Click

        ' If no action is chosen, nothing is saved and the dialog stays open.
        If cmbLaunchAction.SelectedItem Is Nothing Then Exit Sub

        Dim VNCSETTINGS As New VNCScanSettings.ClientSettings

        For Each li As ListViewItem In lstComputers.Items
            If li.Text <> "" Then
                ' Settings are keyed by the displayed host name, not the original address.
                VNCSETTINGS.ConnectAction(li.Text, Groupname) = cmbLaunchAction.SelectedItem.ToString
                VNCSETTINGS.OverrideAction(li.Text, Groupname) = True
            End If

        Next

        ' Completed is raised before the form closes, so handlers run while it is still open.
        RaiseEvent Completed(Groupname)

        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
