Imports System.Windows.Forms
Imports System.IO
Imports System.Threading

''' <summary>
''' Imports a tab-separated file of host names into the group chosen in cmbGroups. The import runs
''' on a worker thread, and the form closes itself when it finishes.
''' </summary>
Public Class frmImportTSV

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Dim MyFile As String

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If cmbGroups.Text <> "" Then
            Try

                If File.Exists(txtFileName.Text) Then
                    MyFile = txtFileName.Text
                    ' importfrom takes no argument, so the file path is passed through MyFile,
                    ' which must be set before the thread starts.
                    Dim T As New Thread(AddressOf importfrom)
                    T.Start()
                    cmdOK.Enabled = False
                    SB1.Text = "Importing from " & MyFile
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
    Function GetScanNames() As String()
        ' The groups are in the database, listed as frmImportCSV lists them.
        Return CType(PS.GetGroupsSimpleAL().ToArray(GetType(String)), String())
    End Function
    Private Sub importfrom()
        Dim f As String = MyFile, D As String = cmbGroups.Text
        If File.Exists(f) Then
            Dim [MyClass] As New Selrolio.CoolStuff
            Try
                Dim sr = New StreamReader(f)
                If D <> "" Then
                    Dim HTI As New VNCScanSettings.ClientSettings
                    Try
                        While sr.BaseStream.CanRead
                            Dim t As String = sr.ReadLine()
                            ' ReadLine returns Nothing at end of file, which VB treats as equal to
                            ' "". Reading therefore also stops at the first blank line, and any
                            ' lines after it are skipped.
                            If t = "" Then
                                Exit While
                            End If

                            ' Each line is a host name and an optional tab-separated address. Any
                            ' further columns are ignored.
                            Dim arr() As String = Split(t, vbTab)
                            Dim Hostname, Alias_ As String
                            Alias_ = ""
                            Try
                                Hostname = arr(0)
                            Catch ex As Exception
                            End Try
                            Try
                                Alias_ = arr(1)
                            Catch ex As Exception
                            End Try
                            If Alias_ = "" Then
                                Try
                                    SB1.Text = "Resolving " & arr(0)
                                    Dim IPAddy As String = ""
                                    Try
                                        IPAddy = Selrolio.CoolStuff.ResolveToIP(arr(0))
                                    Catch ex As Exception
                                    End Try
                                    If IPAddy = "" Then
                                        IPAddy = "0.0.0.0"
                                    End If

                                    SB1.Text = "Adding " & arr(0)
                                    HTI.IPAddress(arr(0), D) = IPAddy
                                Catch ex As Exception
                                End Try
                            Else
                                SB1.Text = "Adding " & arr(0)
                                HTI.IPAddress(arr(0), D) = arr(1)
                                ' UseIP is written only when the address came from the file.
                                HTI.UseIP(arr(0), D) = True
                            End If

                        End While
                    Catch ex As Exception
                    End Try
                End If
            Catch ex As Exception
            End Try
        End If
        ' This is reached on every path, including when the file no longer exists.
        Me.Close()
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = "Text files|*.txt|All files|*.*"
        ofd.ValidateNames = True
        ofd.ShowDialog()
        Dim s As String = ofd.FileName
        txtFileName.Text = s
    End Sub

    Private Sub frmImportCSV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The worker thread reads cmbGroups and writes SB1, which relies on cross-thread checks
        ' being off.
        CheckForIllegalCrossThreadCalls = False
        Dim scans() As String = GetScanNames()
        cmbGroups.Items.Clear()
        Try
            For i = 0 To UBound(scans)
                If scans(i) <> "" Then
                    cmbGroups.Items.Add(scans(i))
                End If
            Next
        Catch ex As Exception
        End Try
        Try
            ' With no groups this throws and is ignored, so cmbGroups.Text stays "" and OK does
            ' nothing.
            cmbGroups.SelectedItem = cmbGroups.Items(0)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
