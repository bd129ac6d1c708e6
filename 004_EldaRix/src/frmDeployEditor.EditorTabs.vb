' Builds deployment INI files and handles the editor's tab controls. WriteFile uses an external
' regdir.exe to export four registry keys into temp files under the user app-data folder. It then
' rewrites the exported key paths for the selected Flavor and moves the results into the
' deployment folder's common subfolder. The other handlers edit the authorized-host list and
' custom registry entries, create an RC4 key, and show or hide tab pages for the chosen version.
' PushPathFolder is set by WriteFile from PS.PushPath, and CreateNewKey and the RC4 prompt read it
' to build their paths.
Imports System.IO
Partial Public Class frmDeployEditor
    Inherits System.Windows.Forms.Form

#Region "Writer"
    Private Sub WriteFile()
        Try
            ' If PS.PushPath is invalid, the exception is swallowed and PushPathFolder keeps its
            ' previous value, so the check below decides whether anything runs.
            PushPathFolder = Path.GetDirectoryName(PS.PushPath)
        Catch ex As Exception

        End Try

        If PushPathFolder <> "" And Directory.Exists(PushPathFolder) = True Then
            ' The exporter is expected at utils\regdir.exe under the deployment folder; its
            ' presence gates both the export and the deletion of the old INI files further down.
            Dim RegDir As String = PushPathFolder & "\utils\regdir.exe"
            DW("RegDir = " & RegDir)
            Dim SettingsBat As String
            Dim tmpPath As String

            ' Without regdir.exe no export runs. The steps below then keep the INI files, so the
            ' move of any tmp files fails.
            If File.Exists(RegDir) Then 'We can export our library
                Dim Ret As String
                Dim CMDLine As String

                ' The path is wrapped in quotes here because it is pasted straight into the batch
                ' redirection lines, where spaces in the app-data path would otherwise split the
                ' command.
                tmpPath = """" & Application.UserAppDataPath & "\tmp.tmp"""
                DW("tmpPath = " & tmpPath)
                Try
                    ' The first export uses a single > so it overwrites any old tmp.tmp, and the
                    ' next two use >> to append. tmp.tmp therefore ends up holding three key dumps
                    ' in order.
                    CMDLine = """" & RegDir & """" & " \registry\machine\software\vncscan\pushvnc1 > " & tmpPath
                    Dim SW As New StreamWriter(Application.UserAppDataPath & "\settings.bat", False)
                    DW("bat path = " & Application.UserAppDataPath & "\settings.bat")

                    SW.WriteLine(CMDLine)

                    CMDLine = """" & RegDir & """" & " \registry\machine\software\vncscan\pushvnc2 >> " & tmpPath
                    SW.WriteLine(CMDLine)

                    CMDLine = """" & RegDir & """" & " \registry\machine\software\vncscan\pushvnc3 >> " & tmpPath
                    SW.WriteLine(CMDLine)

                    ' The fourth key goes to its own file, tmp2.tmp, again with > so earlier
                    ' content is replaced; it becomes vnc4.ini while tmp.tmp becomes machine.ini.
                    CMDLine = """" & RegDir & """" & " \registry\machine\software\vncscan\pushvnc4 > """ & Application.UserAppDataPath & "\tmp2.tmp" & """"
                    SW.WriteLine(CMDLine)

                    SW.Flush()
                    SW.Close()

                    DW("Done writing " & Application.UserAppDataPath & "\settings.bat")
                Catch ex As Exception

                End Try

                SettingsBat = """" & Application.UserAppDataPath & "\settings.bat"""

                Try
                    ' The True wait argument blocks until the hidden batch finishes, so the temp
                    ' files are complete before they are read back below.
                    Shell(SettingsBat, AppWinStyle.Hide, True)
                Catch ex As Exception
                    DW("Error executing " & SettingsBat & " - " & ex.ToString)
                End Try

                Try
                    ' The batch file is removed once it has run; a failed delete is ignored
                    ' because the next call overwrites it with append set to False.
                    File.Delete(Application.UserAppDataPath & "\settings.bat")
                Catch ex As Exception

                End Try

            End If

            Try
                ' This repeats the exporter check so the existing INI files are only removed when
                ' fresh exports were just produced to replace them.
                If File.Exists(RegDir) Then
                    File.Delete(PushPathFolder & "\common\machine.ini")
                    File.Delete(PushPathFolder & "\common\vnc4.ini")
                End If
            Catch ex As Exception
                DW("Could not delete existing INI files at " & PushPath & "\common - " & ex.ToString)
            End Try

            ' Content starts empty, so if tmp.tmp cannot be read, an empty tmp.tmp is written back
            ' and later moved into place.
            Dim Content As String = ""
            Try
                Dim SR As New StreamReader(Application.UserAppDataPath & "\tmp.tmp")
                DW("Reading " & Application.UserAppDataPath & "\tmp.tmp")
                Content = SR.ReadToEnd
                SR.Close()
            Catch ex As Exception
                DW("Error reading " & Application.UserAppDataPath & "\tmp.tmp - " & ex.ToString)
            End Try

            Try
                ' The reader above was closed first, so this writer can truncate and rewrite the
                ' same file with the translated text.
                Dim SW As New StreamWriter(Application.UserAppDataPath & "\tmp.tmp")

                ' Only the first exported key path depends on Flavor: one legacy flavor value maps
                ' it to one target key and every other value to a different one. Replace is
                ' case-sensitive here, so the path must match the batch text exactly.
                If Flavor = "Legacy UltraVNC" Then 'We must export to winvnc3 registry files
                    Content = Replace(Content, "\registry\machine\software\vncscan\pushvnc1", "\registry\machine\software\orl\winvnc3\default")
                Else
                    Content = Replace(Content, "\registry\machine\software\vncscan\pushvnc1", "\registry\machine\software\tightvnc\server")
                End If
                Content = Replace(Content, "\registry\machine\software\vncscan\pushvnc2", "\registry\machine\software\orl\winvnc3")
                Content = Replace(Content, "\registry\machine\software\vncscan\pushvnc3", "\registry\users\.default\software\orl")

                DW("Writing to " & Application.UserAppDataPath & "\tmp.tmp")
                SW.Write(Content)
                SW.Close()
            Catch ex As Exception
                DW("Error writing " & Application.UserAppDataPath & "\tmp.tmp - " & ex.ToString)
            End Try

            ' Content is reused. If tmp2.tmp cannot be read, it still holds the first file's
            ' rewritten text, and that text is what gets written to tmp2.tmp next.
            Try
                Dim SR As New StreamReader(Application.UserAppDataPath & "\tmp2.tmp")
                DW("Reading " & Application.UserAppDataPath & "\tmp2.tmp")
                Content = SR.ReadToEnd
                SR.Close()
            Catch ex As Exception
                DW("Error reading " & Application.UserAppDataPath & "\tmp2.tmp - " & ex.ToString)
            End Try

            Try
                Dim SW As New StreamWriter(Application.UserAppDataPath & "\tmp2.tmp")
                Content = Replace(Content, "\registry\machine\software\vncscan\pushvnc4", "\registry\machine\software\realvnc\winvnc4")
                DW("Writing " & Application.UserAppDataPath & "\tmp2.tmp")
                SW.Write(Content)
                SW.Close()
            Catch ex As Exception
                DW("Error writing " & Application.UserAppDataPath & "\tmp2.tmp - " & ex.ToString)
            End Try

            Try
                DW("Moving temp files into " & PushPathFolder)
                ' File.Move fails if the destination exists, which is why the old INI files were
                ' deleted earlier. If the first move throws, the second is not attempted.
                File.Move(Application.UserAppDataPath & "\tmp.tmp", PushPathFolder & "\common\machine.ini")
                File.Move(Application.UserAppDataPath & "\tmp2.tmp", PushPathFolder & "\common\vnc4.ini")
            Catch ex As Exception
                DW("It didn't work.  Sometimes it pays to try again. " & ex.ToString)
            End Try

        End If

    End Sub
#End Region

#Region "Connections Tab"

    ''' <summary>
    ''' Opens the host form without making it modal and waits for a result by polling its emask
    ''' field.
    ''' </summary>
    Private Sub connections_cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles connections_cmdAdd.Click
        Dim f As New frmAuthHosts
        f.Show()
        ' Application.DoEvents keeps pumping messages so the host form stays usable while this
        ' handler spins; the loop ends only once emask becomes non-empty.
        Do Until f.emask <> ""
            Application.DoEvents()
        Loop
        Connections_lstAuthHosts.Items.Add(f.emask)
        f.Close()
        f.Dispose()
        ' RefreshHost is called after every change to Connections_lstAuthHosts so dependent state
        ' follows the list.
        RefreshHost()
    End Sub

    Private Sub connections_cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles connections_cmdRemove.Click
        Try
            ' With no selection, SelectedIndex is -1 and RemoveAt throws, so RefreshHost is
            ' skipped as well.
            Connections_lstAuthHosts.Items.RemoveAt(Connections_lstAuthHosts.SelectedIndex)
            RefreshHost()
        Catch ex As Exception
            '  Catch if no selection is made
        End Try
    End Sub

    Private Sub connections_cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles connections_cmdEdit.Click
        If Connections_lstAuthHosts.SelectedItems.Count >= 1 Then
            Dim f As New frmAuthHosts
            ' The text and index are captured before the edit form runs, so the original row can
            ' still be located after the dialog loop.
            Dim tmp_item1 As String = Connections_lstAuthHosts.SelectedItem
            Dim tmp_index As Integer = Connections_lstAuthHosts.SelectedIndex
            'show the new box
            f.EditHost(tmp_item1)
            Do Until f.emask <> ""
                Application.DoEvents()
            Loop
            If f.emask <> "" Then
                ' The edited entry is removed and re-added rather than replaced in place, so it
                ' moves to the end of the list.
                Connections_lstAuthHosts.Items.RemoveAt(tmp_index)
                Connections_lstAuthHosts.Items.Add(f.emask)
                RefreshHost()
            End If
            f.Close()
            f.Dispose()
        End If
    End Sub

#End Region

#Region "Registry Tab"

    Private Sub cmdBrowseForRC4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseForRC4.Click
        Dim [OF] As New OpenFileDialog
        [OF].DefaultExt = ".key"
        [OF].Filter = "Regisry Files|*.key"
        [OF].ValidateNames = True
        ' The dialog result is not checked; on cancel FileName stays empty, so the text box keeps
        ' its old value.
        [OF].ShowDialog()
        Dim str As String = [OF].FileName
        If str <> "" Then
            txtRC4Path.Text = str
        End If
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim [OF] As New OpenFileDialog
        [OF].DefaultExt = ".reg"
        [OF].Filter = "Regisry Files|*.reg"
        [OF].ValidateNames = True
        [OF].ShowDialog()
        Dim str As String = [OF].FileName
        If str <> "" Then
            txtRegFile.Text = str
        End If
    End Sub

    ''' <summary>
    ''' Adds a row with the key in the first column and the type and value as sub-items, then
    ''' records the key text in keys.dat.
    ''' </summary>
    Private Sub cmdAddCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddCustom.Click
        Dim lvI As New ListViewItem
        lvI.Text = cmbAddKey.Text
        lvI.SubItems.Add(cmbRegType.SelectedItem)
        lvI.SubItems.Add(txtValue.Text)
        lstCustom.Items.Add(lvI)
        Try
            Dim keypath As String = Application.UserAppDataPath & "\keys.dat"
            ' keys.dat is only appended to when it already exists; this handler never creates it.
            If File.Exists(keypath) Then
                Dim SW As New StreamWriter(keypath, True)
                Try
                    SW.WriteLine(cmbAddKey.Text)
                    SW.Close()
                Catch ex As Exception
                    ' The inner handler makes sure the writer is closed even when WriteLine fails,
                    ' and any error from that close is ignored.
                    Try
                        SW.Close()
                    Catch ex2 As Exception

                    End Try
                End Try

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbVNCVersion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVNCVersion.SelectedIndexChanged
        VNCVersionOptions()
    End Sub

    Private Sub CreateNewKey()
        ' The key is always written to ultra\rc4.key under the deployment folder, and the copy
        ' step in cmdCreateNewRc4Key_Click reads it from there.
        Dim RC4Path As String = PushPathFolder & "\ultra\rc4.key"
        Try
            ' The old key is deleted first so the File.Exists check after the tool runs only
            ' succeeds if a new key was actually produced.
            File.Delete(RC4Path)
        Catch ex As Exception

        End Try


        Dim cryptoPath As String = PushPathFolder & "\ultra\plugin\crypto.exe"

        If File.Exists(cryptoPath) Then
            Try
                ' crypto.exe is run hidden with -k and the target path, and the call waits for it
                ' to exit before checking for the output file.
                Shell("""" & cryptoPath & """ -k """ & RC4Path & """", AppWinStyle.Hide, True)

                If File.Exists(RC4Path) Then
                    txtRC4Path.Text = RC4Path
                End If

            Catch ex As Exception
                DW("Error creating rc4.key file")
            End Try
        End If

    End Sub

    Private Sub cmdCreateNewRc4Key_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateNewRc4Key.Click

        Dim confirm As MsgBoxResult

        confirm = MsgBox("The RC4.KEY file that you are about to generate must be copied into the same folder as the vncviewer.exe that you plan to use when connecting to the encryption enabled computers.  The custom rc4.key file will be copied to " & PushPathFolder & "\ultra\rc4.key.  You will need to manually copy it to the location of your vncviewer.exe.  Currently the default path is " & PS.VNCPath & ".  You can set custom vncviewer.exe paths in the group properties as well as the computer properties." & ControlChars.NewLine & ControlChars.NewLine & "Would you like to proceed?", MsgBoxStyle.YesNoCancel, "Create a new custom RC4.key?")
        ' The first prompt offers Yes, No and Cancel, and any answer other than Yes aborts without
        ' touching the key.
        If confirm <> MsgBoxResult.Yes Then Exit Sub

        CreateNewKey()

        confirm = MsgBox("Would you like to copy this new rc4.key file into the same folder as " & PS.VNCPath & "?", MsgBoxStyle.YesNo, "Copy rc4.key?")

        If confirm = MsgBoxResult.Yes Then
            Try
                ' The key is copied next to the viewer path in PS.VNCPath, overwriting any
                ' existing rc4.key. If no key was produced, the exception message is shown.
                File.Copy(PushPathFolder & "\ultra\rc4.key", Path.GetDirectoryName(PS.VNCPath) & "\rc4.key", True)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub lblVistaNotice_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblVistaNotice.LinkClicked
        ' Shows a fixed information message about running the console with administrator rights;
        ' it changes no state.
        MsgBox("" & _
               "Deploying FROM a Windows 7 or Windows Vista computer" & ControlChars.NewLine & _
               "----------------------------------------------------" & ControlChars.NewLine & ControlChars.NewLine & _
               " This process uses REGEDIT.EXE to create profiles that deploy out to computers.  Selrolio VENM will need to be run in Administrator mode under Windows Vista and 7 to avoid errors when creating the profile.  We're working on a fix to this. Until then, you will need to force the console to run as Administrator when you wish to create new deployment profiles.  You can do this by right-clicking the shortcut to VNCScan and choosing to run as Administrator." & ControlChars.NewLine & ControlChars.NewLine & _
               "Deploying TO a Windows 7 or Windows Vista computer" & ControlChars.NewLine & _
               "----------------------------------------------------" & ControlChars.NewLine & ControlChars.NewLine & _
               "  You will want to use UltraVNC when deploying VNC to Windows 7 or Windows Vista computers. This is the only version of VNC that is compatible with these operating systems.", MsgBoxStyle.Information, "VNC Profile Creation Information")
    End Sub

    ''' <summary>
    ''' Tab pages 3 and 4 are picked by position, so reordering Tabs changes which pages these cases
    ''' affect. Cases that hide lblTightVNC show page 4, cases that hide lblUltraVNC show page 3,
    ''' and the first case hides both pages. A value matching no case leaves everything as it was.
    ''' </summary>
    Private Sub VNCVersionOptions()
        Select Case cmbVNCVersion.SelectedItem
            Case "RealVNC"
                lblTightVNC.Visible = True
                lblUltraVNC.Visible = True
                Tabs.TabPages(3).Hide()
                Tabs.TabPages(4).Hide()
            Case "TightVNC"
                lblTightVNC.Visible = False
                lblUltraVNC.Visible = True
                Tabs.TabPages(3).Hide()
                Tabs.TabPages(4).Show()
            Case "UltraVNC"
                lblTightVNC.Visible = True
                lblUltraVNC.Visible = False
                Tabs.TabPages(3).Show()
                Tabs.TabPages(4).Hide()
            Case "UltraVNC 1.1.8"
                lblTightVNC.Visible = True
                lblUltraVNC.Visible = False
                Tabs.TabPages(3).Show()
                Tabs.TabPages(4).Hide()
            Case "Legacy TightVNC"
                lblTightVNC.Visible = False
                lblUltraVNC.Visible = True
                Tabs.TabPages(3).Hide()
                Tabs.TabPages(4).Show()
            Case "Legacy UltraVNC"
                lblTightVNC.Visible = True
                lblUltraVNC.Visible = False
                Tabs.TabPages(3).Show()
                Tabs.TabPages(4).Hide()
        End Select
    End Sub

#End Region

#Region "Viewer Tab"

    Private Sub connections_txtJavaPort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#End Region

#Region "Desktop Tab"

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Try
            ' Process.Start with a URL opens it in the default browser; any failure to launch is
            ' ignored.
            Process.Start("http://www.tightvnc.com")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub desktop_chkRemoveWallpaper_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub desktop_chkRemoveBackground_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

#End Region

End Class
