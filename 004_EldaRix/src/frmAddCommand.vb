' Manages a list of named commands kept as sections in a settings store at the path
' Module1.GetCommandsPath returns. Loading the form reads every section into the list view. New
' and Edit open dlgNewCommand and write its values into the section named after the command, and
' Delete removes keys from the selected sections. After each change the list is rebuilt from the
' store. CC is only assigned in FillCommands, so CreateNew, Edit and Delete depend on the Load
' handler having run first.
Imports clsXML
Public Class frmAddCommand
    ''' <summary>
    ''' Recreated on every FillCommands call and Nothing until the form has loaded.
    ''' </summary>
    Dim CC As Settings

    Private Sub cmdOK_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub frmAddCommand_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillCommands()
    End Sub
    Private Sub FillCommands()
        ' A fresh instance is built on each rebuild, so the list always reflects what is stored at
        ' that moment.
        CC = New Settings("Commands", Module1.GetCommandsPath)
        lstCommands.Items.Clear()
        Dim sName As Array = CC.GetSectionNames
        If sName.Length > 0 Then
            Dim i As Integer
            For i = 0 To UBound(sName)
                ' Sections whose Name key is empty or absent are skipped, which is how both Delete
                ' and a rename in Edit make an entry disappear without removing the section.
                If CC.GetSettingStr(sName(i), "Name", "") <> "" Then
                    Dim a As New ListViewItem
                    a.Text = CC.GetSettingStr(sName(i), "Name", "Command " & i)
                    ' Column 1 holds the command line, which Edit passes back to the dialog from
                    ' SubItems(1).
                    a.SubItems.Add(CC.GetSettingStr(sName(i), "Command", ""))
                    lstCommands.Items.Add(a)
                End If
            Next
        End If
    End Sub
    Private Sub mnuEdit_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub mnuDelete_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub cmdOK_Click_1(sender As Object, e As EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub NewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewToolStripMenuItem.Click
        CreateNew()
    End Sub
    Private Sub CreateNew()
        ' Starts with empty name, command line and folder, and with the window not kept open.
        Dim f As New dlgNewCommand("", "", False, "")
        Dim r = f.ShowDialog
        If r = Windows.Forms.DialogResult.OK Then
            Try
                ' The command name is both the section name and its Name value, and Edit later
                ' uses the list text as the section to read.
                CC.SaveSettingStr(f.CommandName, "Name", f.CommandName)
                CC.SaveSettingStr(f.CommandName, "Command", f.CommandLine)
                CC.SaveSettingStr(f.CommandName, "Folder", f.Subfolder)
                ' KeepOpen.ToString stores "True" or "False", which CBool in Edit can read back.
                CC.SaveSettingStr(f.CommandName, "commandwindowopen", f.KeepOpen.ToString)
            Catch ex As Exception
                MessageBox.Show("The command could not be saved: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        ' Runs even when the dialog is cancelled, so the list is reloaded either way.
        FillCommands()
    End Sub

    Private Sub EditToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditToolStripMenuItem.Click
        Edit()
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        Delete()
    End Sub
    Private Sub Edit()
        If lstCommands.SelectedItems.Count > 0 Then
            Dim path As String = lstCommands.SelectedItems(0).Text
            ' Folder and the keep-open flag are not shown in the list, so they are read from the
            ' store using the selected name as the section.
            Dim f As New dlgNewCommand(path, lstCommands.SelectedItems(0).SubItems(1).Text, CBool(CC.GetSettingStr(lstCommands.SelectedItems(0).Text, "commandwindowopen", "False")), CC.GetSettingStr(lstCommands.SelectedItems(0).Text, "Folder", ""))
            Dim r = f.ShowDialog
            If r = Windows.Forms.DialogResult.OK Then
                Try
                    ' A renamed command leaves its old section, so its Name key is removed to hide it.
                    If f.CommandName <> path Then CC.DeleteKey(path, "Name")
                    CC.SaveSettingStr(f.CommandName, "Name", f.CommandName)
                    CC.SaveSettingStr(f.CommandName, "Command", f.CommandLine)
                    CC.SaveSettingStr(f.CommandName, "Folder", f.Subfolder)
                    CC.SaveSettingStr(f.CommandName, "commandwindowopen", f.KeepOpen.ToString)
                Catch ex As Exception
                    MessageBox.Show("The command could not be saved: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            FillCommands()
        End If
    End Sub
    Private Sub Delete()
        ' A failed DeleteKey is skipped and the loop goes on to the next key and item.
        On Error Resume Next
        If lstCommands.SelectedItems.Count > 0 Then
            Dim i As Integer
            For i = 0 To lstCommands.SelectedItems.Count - 1
                ' Removing Name alone is enough for FillCommands to leave this section out.
                CC.DeleteKey(lstCommands.SelectedItems(i).Text, "Name")
                CC.DeleteKey(lstCommands.SelectedItems(i).Text, "Command")
                CC.DeleteKey(lstCommands.SelectedItems(i).Text, "commandwindowopen")
            Next
            ' Rebuilds the list only after every selected item has been handled.
            FillCommands()
        End If
    End Sub

    Private Sub lstCommands_Click(sender As Object, e As EventArgs) Handles lstCommands.Click
        Try
            cmdEdit.Enabled = True
            cmdDelete.Enabled = True
            ' Example: one selected item keeps both buttons enabled, two or more disable Edit but
            ' keep Delete, and none disables both.
            If lstCommands.SelectedItems.Count > 0 Then
                If lstCommands.SelectedItems.Count > 1 Then
                    cmdEdit.Enabled = False
                    cmdDelete.Enabled = True
                End If
            Else
                cmdEdit.Enabled = False
                cmdDelete.Enabled = False
            End If
        Catch ex As Exception
            cmdEdit.Enabled = False
            cmdDelete.Enabled = False
        End Try
    End Sub

    Private Sub cmdNew_Click(sender As Object, e As EventArgs) Handles cmdNew.Click
        CreateNew()
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        Delete()
    End Sub

    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        Edit()
    End Sub
End Class
