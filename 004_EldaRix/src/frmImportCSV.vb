' Imports computer entries from a comma-separated text file into a chosen group. cmdOK_Click
' stores the path in MyFile and starts importfrom on a background thread. The worker reads lines
' until the first empty one and writes each row's fields to a ClientSettings object keyed by host
' and group. The load handler fills the group list and turns off cross-thread checks, so the
' worker can set SB1 and close the form without an exception.
Imports System.IO
Public Class frmImportCSV
    ''' <summary>
    ''' Set by cmdOK_Click before the thread starts. importfrom copies it at its start.
    ''' </summary>
    Private MyFile As String
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' With no group chosen, nothing happens. importfrom repeats this check.
        If cmbGroups.Text = "" Then
            Exit Sub
        End If
        Try
            Dim F As String
            F = txtFileName.Text
            If File.Exists(F) Then
                MyFile = F
                ' The button is disabled once the thread starts, so a second click cannot launch
                ' another import.
                Dim sth As New Threading.Thread(AddressOf importfrom)
                sth.Start()
                cmdOK.Enabled = False
                SB1.Text = "Importing from " & MyFile
            Else
                Exit Sub
            End If

        Catch ex As Exception

        End Try
    End Sub
    Function GetScanNames() As String()


    End Function


    Private Sub importfrom()
        Dim TFile As String = MyFile
        Dim i As Integer
        Dim MyHost As String
        Dim MyIP As String
        Dim ImportGroup As String = ""
        Dim WinGrps As New ArrayList

        Dim HTI As New VNCScanSettings.ClientSettings
        ImportGroup = cmbGroups.Text
        Dim xx1 As Integer
        Dim xx2 As Integer

        If File.Exists(TFile) Then ' Check if file exists.

            Dim MyHelper As New Selrolio.CoolStuff
            Dim TSRR As New StreamReader(TFile)
            Dim TStr As String
            Dim TEmpS() As String
            Dim ACnt As Integer
            Dim Alias1 As String
            Dim ipAddr As String
            If ImportGroup = "" Then
                Exit Sub
            End If
            ' The group is created if needed before any computer is added to it.
            If GroupSettings.GroupExists(cmbGroups.Text) = False Then GroupSettings.AddGroup(cmbGroups.Text)
            Try
                ' The loop ends at the first blank line, or at end of file, because ReadLine then
                ' returns Nothing, which equals "" in a VB string comparison.
                While TSRR.BaseStream.CanRead = True

                    TStr = TSRR.ReadLine
                    If TStr = "" Then Exit While
                    ' Columns are host, IP, MAC, VNC flag, RDP flag and comments. A missing column
                    ' throws IndexOutOfRangeException, which the empty Catch swallows, leaving
                    ' that value unset.
                    TEmpS = Split(TStr, ",") 'Split the inbound line
                    Try
                        MyHost = TEmpS(0)
                    Catch ex As Exception

                    End Try

                    If MyHost = "" Then
                        GoTo twat
                    End If
                    MyHost = MakeNice(MyHost)
                    SB1.Text = "Adding " & MyHost
                    ' An existing host is updated rather than added again.
                    If HTI.ComputerExists(MyHost, cmbGroups.Text) = False Then HTI.AddNewComputer(MyHost, cmbGroups.Text, "", "")

                    MyIP = ""
                    Try
                        MyIP = TEmpS(1)
                    Catch ex As Exception

                    End Try
                    If MyIP = "" Then
                        SB1.Text = "Resolving " & MyHost
                        Try
                            ' Resolution uses the raw first column, not the MakeNice result. If
                            ' the box is unchecked, the IP stays "".
                            If chkResolve.Checked = True Then
                                MyIP = Selrolio.CoolStuff.ResolveToIP(TEmpS(0))
                            End If
                        Catch ex As Exception
                            DW(ex.ToString)
                        End Try

                    End If

                    ' This is written even when empty, so it replaces any stored address with "".
                    HTI.IPAddress(MyHost, cmbGroups.Text) = MyIP

                    Try


                        HTI.Mac(MyHost, cmbGroups.Text) = TEmpS(2)
                    Catch ex As Exception

                    End Try
                    Try
                        ' CBool turns "True" or "1" into True. Text like "yes" throws, and the
                        ' flag is left unchanged.
                        HTI.FoundVNC(MyHost, cmbGroups.Text) = CBool(TEmpS(3))
                    Catch ex As Exception

                    End Try
                    Try
                        HTI.HasRDP(MyHost, cmbGroups.Text) = CBool(TEmpS(4))
                    Catch ex As Exception

                    End Try
                    Try
                        HTI.Comments(MyHost, cmbGroups.Text) = TEmpS(5)
                    Catch ex As Exception

                    End Try

twat:
                End While
            Catch ex As Exception

            End Try
            ' Any exception inside the loop also ends up here.
            Me.Close()
        End If
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim FD1 As New OpenFileDialog
        Dim myStr As String
        FD1.Filter = "Text files|*.txt|All files|*.*"
        FD1.ValidateNames = True
        ' The dialog result is ignored. On cancel, FileName stays "", so the later File.Exists
        ' check fails.
        FD1.ShowDialog()
        myStr = FD1.FileName
        txtFileName.Text = myStr
    End Sub

    Private Sub frmImportCSV_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Control.CheckForIllegalCrossThreadCalls = False
        lblHelp.Text = "Import users from a CSV file." & vbCrLf & "Format:" & vbCrLf & "HostName,IPAddress,Description"
        Dim L1 As New ArrayList
        L1 = PS.GetGroupsSimpleAL()
        cmbGroups.Items.Clear()

        Try
            For i As Integer = 0 To L1.Count - 1
                ' Empty group names are left out of the list.
                If L1(i) <> "" Then cmbGroups.Items.Add(L1(i))
            Next
        Catch ex As Exception

        End Try
        Try
            ' With no groups, this throws and the combo stays empty, so cmdOK_Click exits.
            cmbGroups.SelectedItem = cmbGroups.Items(0)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
