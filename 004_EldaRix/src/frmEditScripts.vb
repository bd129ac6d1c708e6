' Lists each script folder under ScriptsRoot that holds a script.xml, showing the folder name, the
' extension and last write time of its ScriptPath file, and the start of its notes. Editing or
' adding opens a frmRemoteScript in mf and hides this form; when that form closes or is disposed,
' this form comes back and the list is rebuilt. Export zips a folder with 7z.exe after blanking
' its stored credentials, and import unpacks a zip into a folder named after it, then re-roots the
' stored paths into that folder. Most errors are swallowed without a message.
Imports System.IO
Imports clsXML
Imports clsSelrolioNetworking

Public Class frmEditScripts
    ''' <summary>
    ''' Holds the one edit or add form opened from here; WithEvents ties its Closed and Disposed
    ''' events to the handlers below, and each new assignment moves those handlers to the new
    ''' instance.
    ''' </summary>
    WithEvents mf As frmRemoteScript
    Private Sub TaskClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles mf.Closed
        Filllist()
    End Sub
    ''' <summary>
    ''' Rebuilds the list from scratch; the subitems go in the order extension, modified time,
    ''' notes, so the ListView columns must follow that order.
    ''' </summary>
    Private Sub Filllist()
        lstScripts.Items.Clear()
        Dim sfolder As String = ScriptsRoot
        Dim dr() As DirectoryInfo = Nothing
        Try
            ' If this fails, dr stays Nothing, the GetLength call below throws into the outer
            ' Catch, and the list stays empty.
            dr = New DirectoryInfo(sfolder).GetDirectories()
        Catch ex As Exception
            MsgBox("Error getting folders: " & ex.Message)
        End Try
        Try
            If dr.GetLength(0) > 0 Then
                For i = 0 To UBound(dr)
                    Dim l As New ListViewItem
                    ' Folders without script.xml are skipped, so they can't be opened, exported or
                    ' deleted from this list.
                    If File.Exists(dr(i).FullName & "\script.xml") = False Then Continue For
                    Try
                        l.Text = dr(i).Name.ToString()
                        Dim jobfile As String = dr(i).FullName & "\script.xml"
                        Dim x As New Settings("Jobs", jobfile)
                        Dim sname As String = x.GetSettingStr("Job", "ScriptPath", "")
                        ' An empty ScriptPath makes FileInfo throw, and the Catch below drops that
                        ' folder from the list.
                        Dim f As New FileInfo(sname)
                        l.SubItems.Add(f.Extension)
                        l.SubItems.Add(f.LastWriteTime.ToString)
                        Dim d As String = x.GetSettingStr("Job", "notes", "")
                        Try
                            ' Notes longer than 49 characters are cut to 50, so a 120-character
                            ' note shows its first 50, and a 50-character note is unchanged.
                            If d.Length > 49 Then
                                d = Strings.Left(d, 50)
                            End If
                        Catch ex As Exception
                        End Try
                        l.SubItems.Add(d)
                        lstScripts.Items.Add(l)
                    Catch ex As Exception

                    End Try
                Next
            End If
        Catch ex As Exception

        End Try
        Try
            lstScripts.SelectedItems(0).Selected = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmEditScripts_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Filllist()
    End Sub

    Private Sub mf_Disposed(sender As Object, e As EventArgs) Handles mf.Disposed
        Me.Show()
        Me.BringToFront()
        Filllist()
    End Sub

    Private Sub EditScriptToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EditScriptToolStripMenuItem.Click
        EditSelsectedScript()
    End Sub
    Private Sub DeleteScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteScriptToolStripMenuItem.Click
        Try
            For Each li As ListViewItem In lstScripts.SelectedItems
                ' Each item's text is its folder name, and the whole folder is deleted
                ' recursively; one failure stops the loop and also skips the refresh.
                Directory.Delete(ScriptsRoot & "\" & li.Text, True)
            Next
            Filllist()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ExportScriptToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExportScriptToolStripMenuItem.Click
        Dim frmSF As New SaveFileDialog
        Dim sFilePath As String
        Dim zippaths As String
        Try
            ' With no push file chosen yet, GetDirectoryName throws here and nothing is done.
            zippaths = Chr(34) & IO.Path.GetDirectoryName(PS.PushPath) & "\utils\zip\7z.exe" & Chr(34)
            If lstScripts.SelectedItems.Count > 0 Then
                frmSF.DefaultExt = ".zip"
                frmSF.Filter = ".zip|*.zip"
                frmSF.FileName = lstScripts.SelectedItems(0).Text & ".zip"
                If frmSF.ShowDialog() <> DialogResult.OK Then Exit Sub
                sFilePath = frmSF.FileName
                ' The "\*" archives the folder's contents rather than the folder itself, so import
                ' can extract them straight into a new folder.
                zippaths = zippaths & " a " & Chr(34) & sFilePath & Chr(34) & " " & Chr(34) & ScriptsRoot & "\" & lstScripts.SelectedItems(0).Text & "\*" & Chr(34)
                Dim zx As New Settings("Job", ScriptsRoot & "\" & lstScripts.SelectedItems(0).Text & "\script.xml")
                ' The credentials are cleared in the folder's own script.xml, so the local script
                ' loses them as well as the exported copy.
                zx.SaveSettingStr("Job", "UserName", "")
                zx.SaveSettingStr("Job", "Password", "")
                ' The wait argument is False, so this returns while 7z may still be writing the
                ' zip, and no result is checked.
                Shell(zippaths, AppWinStyle.MinimizedFocus, False)
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub ImportScript()
        Dim frmSF As New OpenFileDialog
        Dim sFilePath As String
        Dim zippaths As String
        Try
            ' With no push file chosen yet, GetDirectoryName throws here and nothing is done.
            zippaths = Chr(34) & IO.Path.GetDirectoryName(PS.PushPath) & "\utils\zip\7z.exe" & Chr(34)
            frmSF.CheckFileExists = True
            frmSF.DefaultExt = ".zip"
            frmSF.Filter = ".zip|*.zip"
            If frmSF.ShowDialog() <> DialogResult.OK Then Exit Sub
            sFilePath = frmSF.FileName
            ' The zip's base name becomes the folder name: importing Backup.zip fills
            ' ScriptsRoot\Backup, overwriting an existing script of that name.
            Dim scriptn As String = IO.Path.GetFileNameWithoutExtension(sFilePath)
            Try
                Directory.CreateDirectory(ScriptsRoot & "\" & scriptn)
            Catch ex As Exception

            End Try
            Try
                ' "e" extracts every file into one folder (-o) with no subfolders, and -y overwrites
                ' existing files without asking. The wait is True so script.xml exists before it
                ' is read below.
                zippaths = zippaths & " e -y -o" & Chr(34) & ScriptsRoot & "\" & scriptn & Chr(34) & " " & Chr(34) & sFilePath & Chr(34)
                Shell(zippaths, AppWinStyle.Hide, True)
            Catch ex As Exception
            End Try
            Try
                Dim zx As New Settings("Jobs", ScriptsRoot & "\" & scriptn & "\script.xml")
                Dim spath As String = zx.GetSettingStr("Job", "ScriptPath", "")
                ' Only the file name of the stored path is kept and joined to the new folder, so
                ' C:\old\run.ps1 becomes ScriptsRoot\<name>\run.ps1.
                zx.SaveSettingStr("Job", "ScriptPath", ScriptsRoot & "\" & scriptn & "\" & IO.Path.GetFileName(spath))
                Dim files(,) As String = zx.GetSettingAll("Files")
                Try
                    If files.GetLength(0) > 0 Then
                        ' Entries are read back by the keys "0", "1" and so on up to the row
                        ' count, so keys that skip a number or don't start at 0 are missed.
                        For i = 0 To files.GetUpperBound(0)
                            Try
                                Dim file As String = zx.GetSettingStr("Files", CStr(i), "")
                                file = Path.GetFileName(file)
                                ' Empty entries are left as they are; every other entry is
                                ' re-rooted the same way as ScriptPath.
                                If file <> "" Then zx.SaveSettingStr("Files", CStr(i), ScriptsRoot & "\" & scriptn & "\" & file)
                            Catch ex As Exception
                            End Try
                        Next
                    End If

                Catch ex As Exception
                    DW(ex.ToString)
                End Try


            Catch ex As Exception

            End Try
            Filllist()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub ImportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        ImportScript()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Only the first selected item is opened, and only if its script.xml still exists; EditJob
    ''' loads it before the form is shown.
    ''' </summary>
    Private Sub EditSelsectedScript()
        Try
            If lstScripts.SelectedItems.Count > 0 Then
                Dim jobfile As String = ScriptsRoot & "\" & lstScripts.SelectedItems(0).Text & "\script.xml"
                If File.Exists(jobfile) = True Then
                    ' Passing True marks this form as an edit of an existing job, while the add
                    ' handlers pass False.
                    mf = New frmRemoteScript(True)
                    mf.EditJob(jobfile)
                    mf.Show()
                    Me.Hide()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub lstScripts_DoubleClick(sender As Object, e As System.EventArgs) Handles lstScripts.DoubleClick
        EditSelsectedScript()
    End Sub

    Private Sub lstScripts_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstScripts.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Click and double-click on cmdAdd both open an empty form and hide this one.
    ''' </summary>
    Private Sub cmdAdd_Click(sender As Object, e As System.EventArgs) Handles cmdAdd.DoubleClick
        mf = New frmRemoteScript(False)
        mf.Show()
        Me.Hide()
    End Sub

    Private Sub cmdAdd_Click_1(sender As System.Object, e As System.EventArgs) Handles cmdAdd.Click
        mf = New frmRemoteScript(False)
        mf.Show()
        Me.Hide()
    End Sub

    Private Sub ImportScriptToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImportScriptToolStripMenuItem.Click
        ImportScript()
    End Sub
End Class
