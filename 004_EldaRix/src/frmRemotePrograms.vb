''' <summary>
''' Lists the software installed on a named computer, using a user name and password passed to the
''' constructor. Load copies these into a clsPrograms instance; Load and Refresh then show wait
''' cursors, disable Refresh and start FillList on a background thread. FillList reads the program
''' list and hands control back through Invoke to ShowList, which refills and sorts the list and
''' restores the cursors and Refresh button. Export writes the displayed names to a chosen file and
''' opens it; Uninstall shows the uninstall path of each entry whose name matches the selection.
''' </summary>
Public Class frmRemotePrograms
    Private ComputerName As String
    Private UserName As String
    Private Password As String
    ''' <summary>
    ''' Replaced as a whole by the worker thread and read on the UI thread by ShowList and the
    ''' uninstall handler.
    ''' </summary>
    Private Software As System.Collections.Generic.List(Of clsPrograms.Program)

    Private Progs As clsPrograms

    Public Sub New(ByVal _ComputerName As String, ByVal _UserName As String, ByVal _Password As String)
        ComputerName = _ComputerName
        UserName = _UserName
        Password = _Password
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub frmRemotePrograms_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Progs = New clsPrograms
        Software = New List(Of clsPrograms.Program)

        Progs.UserName = UserName
        Progs.Password = Password
        Progs.ComputerName = ComputerName

        Me.Text = "Installed Software [" & ComputerName & "]"

        ' The UI is put in its busy state before the thread starts; only ShowList undoes it.
        Dim t As New System.Threading.Thread(AddressOf FillList)
        Me.Cursor = Cursors.WaitCursor
        lstPrograms.Cursor = Cursors.WaitCursor
        cmdRefresh.Enabled = False
        t.Start()
    End Sub
    Private Sub FillList()
        ' If GetPrograms_Reg raises, Software keeps its earlier list, the error is shown and the
        ' cursors are still reset.
        Dim errMsg As String = Nothing
        Try
            Software = Progs.GetPrograms_Reg
        Catch ex As Exception
            errMsg = ex.Message
        End Try
        Try
            ' Controls may only be touched on the UI thread, hence Invoke; the
            ' InvalidOperationException raised when the form's handle no longer exists, such as
            ' after closing, is ignored.
            Me.Invoke(New Action(Of String)(AddressOf ShowList), errMsg)
        Catch ex As InvalidOperationException
        End Try
    End Sub
    Private Sub ShowList(ByVal errMsg As String)
        If errMsg IsNot Nothing Then MsgBox(errMsg)

        lstPrograms.Items.Clear()
        ' Names are added in the order of Software and then Sort is called on the list.
        For Each F As clsPrograms.Program In Software
            lstPrograms.Items.Add(F.Name)
        Next
        lstPrograms.Sort()

        Me.Cursor = Cursors.Default
        lstPrograms.Cursor = Cursors.Default
        cmdRefresh.Enabled = True
    End Sub
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        ' Cancelling the dialog writes nothing.
        If S.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim f As String = S.FileName
        Dim W As IO.StreamWriter
        Try
            ' False overwrites any existing file at that path.
            W = New IO.StreamWriter(f, False)
            Dim tot As Integer = lstPrograms.Items.Count

            For i As Integer = 0 To tot
                Try
                    ' Each write is separately guarded, so a failing item is skipped and the loop
                    ' continues.
                    W.WriteLine(lstPrograms.Items(i).Text)
                Catch ex As Exception
                End Try
            Next

            W.Flush()
            W.Close()
        Catch ex As Exception
            ' An error creating or writing the file is shown, and the file is not opened.
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Try
            ' Opens the exported file with the program associated with its type; any failure is
            ' ignored.
            Process.Start(f)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Same busy-state sequence as Load, reusing the Progs configured there.
        Dim t As New System.Threading.Thread(AddressOf FillList)
        Me.Cursor = Cursors.WaitCursor
        lstPrograms.Cursor = Cursors.WaitCursor
        cmdRefresh.Enabled = False
        t.Start()
    End Sub

    Private Sub cmdUninstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUninstall.Click
        Dim selprog As String
        Try
            ' With nothing selected, SelectedItems(0) throws and the empty Catch swallows it, so
            ' no message appears.
            selprog = lstPrograms.SelectedItems(0).Text
            For Each F As clsPrograms.Program In Software
                ' Matching is by display name, so every entry sharing the selected name shows its
                ' path in turn.
                If F.Name = selprog Then
                    MsgBox(F.UninstallPath)
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub
End Class
