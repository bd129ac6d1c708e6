' Shows maintenance logs kept as one "<computer>_maint.xml" file per computer in the clients
' folder. The left list holds the computers found by file name, and the right list holds the
' sections (entries) of the chosen computer's file. SelComputer ties the two lists together:
' FillLogs sets it, and opening, deleting and adding entries all act on it. Entries are edited in
' a separate frmNewEntry window, and closing that window reloads the entry list. Printing writes
' each selected computer's log text to report.txt and opens it in Notepad, and clearing deletes
' whole files before rebuilding the computer list.
Imports System.IO

Public Class frmLogViewer
    ''' <summary>
    ''' Computer names without the file suffix, filled in step with lstComputers by FillComputers.
    ''' </summary>
    Dim Computers As New ArrayList
    ''' <summary>
    ''' Because this is a WithEvents field, each new assignment in ShowEntry moves the Closed
    ''' handler to the newest form, so only that form's close reloads the list.
    ''' </summary>
    Private WithEvents NewEntry As frmNewEntry
    ''' <summary>
    ''' Computer whose entries lstLogs shows and which new, edit and delete act on; it is emptied
    ''' when its file is cleared.
    ''' </summary>
    Dim SelComputer As String
    Dim MyGroup As String
    Private Sub lstLogs_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstLogs.DoubleClick
        OpenLogEntryToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub frmLogViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        FillComputers()
    End Sub
    Private Sub FillComputers()
        Dim dir As New DirectoryInfo(GetClientsPath)
        Dim files() As FileInfo
        ' A file named "PC1_maint.xml" becomes "PC1". With no matching files UBound is -1, so the
        ' loop is skipped.
        files = dir.GetFiles("*_maint.xml")
        Computers.Clear()
        lstComputers.Items.Clear()

        For I = 0 To UBound(files)
            Try
                Computers.Add(Replace(files(I).Name, "_maint.xml", ""))
                lstComputers.Items.Add(Replace(files(I).Name, "_maint.xml", ""), 0)
            Catch ex As Exception

            End Try
        Next
        ' This fails on an empty list and the error is ignored. Selecting here does not load
        ' entries, since only Click, the menus and EntryDone call FillLogs.
        Try
            lstComputers.Items(0).Selected = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub FillLogs(ByVal ComputerName As String)
        SelComputer = ComputerName
        lstLogs.Items.Clear()
        ' Each section of the XML file is one entry, and its name is the ID later passed to
        ' ShowEntry and DeleteEntry.
        Dim st As New clsXML.Settings("Maint", GetClientsPath & "\" & ComputerName & "_maint.xml")
        Try
            Dim MySections() As String = st.GetSectionNames
            Try
                lstLogs.Items.Clear()

                For X As Integer = 0 To UBound(MySections)

                    Dim lstI As New ListViewItem
                    ' The columns are ID, User and Subject, and a missing key shows as empty.
                    ' Image 1 marks entries, while image 0 marks computers.
                    lstI.Text = MySections(X)
                    Dim sUser As String = st.GetSettingStr(MySections(X), "User", "")
                    lstI.SubItems.Add(st.GetSettingStr(MySections(X), "User", ""))
                    lstI.SubItems.Add(st.GetSettingStr(MySections(X), "Subject", ""))
                    lstI.ImageIndex = 1

                    lstLogs.Items.Add(lstI)
                Next
            Catch ex As Exception
                MsgBox("Could not read the logs for " & ComputerName & ": " & ex.Message, MsgBoxStyle.Exclamation, "Error")

            End Try
        Catch ex As Exception
            MsgBox("Could not read the logs for " & ComputerName & ": " & ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

    Private Sub lstComputers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstComputers.Click
        If lstComputers.SelectedItems.Count > 0 Then

            FillLogs(lstComputers.SelectedItems(0).Text)
        End If
    End Sub

    Private Sub OpenLogEntryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenLogEntryToolStripMenuItem.Click
        Dim i = lstLogs.SelectedItems.Count
        ' Only the first selected entry opens, even when several are selected.
        If i > 0 Then ShowEntry(lstLogs.SelectedItems(0).Text)
    End Sub

    ''' <summary>
    ''' Opens frmNewEntry on SelComputer's _maint.xml log (its XML branch): a new entry, or the one
    ''' whose section is ID. EntryDone reloads the list when it closes.
    ''' </summary>
    Private Sub ShowEntry(ByVal ID As String)
        NewEntry = New frmNewEntry(SelComputer, MyGroup)
        NewEntry.UseDb = False
        If ID <> "" Then NewEntry.EditEntry(ID)
        NewEntry.Show()
    End Sub


    Private Sub DeleteLogEntryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteLogEntryToolStripMenuItem.Click
        If SelComputer <> "" Then
            ' Any answer other than No goes ahead with the delete.
            If MsgBox("Are you sure that you want to delete the selected log item(s)?", MsgBoxStyle.YesNo, "Warning") <> MsgBoxResult.No Then


            Else
                Return
            End If

            Dim mlogs As New EldaRix.VNCScanSettings.MaintenanceLogs(SelComputer)
            ' A failing DeleteEntry ends the loop silently, so later selected entries stay; the
            ' reload still runs and shows what is left.
            Try
                For I = 0 To lstLogs.SelectedItems.Count - 1
                    mlogs.DeleteEntry(lstLogs.SelectedItems(I).Text)
                Next
            Catch
            End Try
            FillLogs(SelComputer)
        End If
    End Sub
    Private Sub EntryDone(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewEntry.Closed

        FillLogs(SelComputer)


    End Sub


    Private Sub NewEntryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewEntryToolStripMenuItem.Click
        Dim i = lstComputers.SelectedItems.Count
        If i = 0 Then Exit Sub
        ' SelComputer is set without reloading lstLogs, so the list may still show another
        ' computer until this entry's form closes and EntryDone reloads it.
        SelComputer = lstComputers.SelectedItems(0).Text
        ' An empty ID skips EditEntry, so the form starts a new entry.
        ShowEntry("")
    End Sub
    Private Sub CreateMaintPrintText(ByVal ComputerName As String)
        ' Errors from reading the logs fall outside this Try and reach the caller, whose Try ends
        ' its loop over computers.
        Dim ML As New VNCScanSettings.MaintenanceLogs(ComputerName)
        Dim LT As String = ML.GetLogsText


        Try
            ' The same report.txt beside the program is overwritten on each call, and Notepad
            ' starts only if the write succeeded.
            Dim sw As New StreamWriter(Application.StartupPath & "\report.txt")
            sw.Write(LT)
            sw.Close()
            Try
                Process.Start("notepad.exe", Application.StartupPath & "\report.txt")
            Catch
            End Try
        Catch
        End Try

    End Sub

    Private Sub PrintLogsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintLogsToolStripMenuItem.Click
        If lstComputers.SelectedItems.Count > 0 Then
            Try
                ' With several computers selected, each one rewrites report.txt and starts its own
                ' Notepad.
                For i = 0 To lstComputers.SelectedItems.Count - 1
                    CreateMaintPrintText(lstComputers.SelectedItems(i).Text)
                Next
            Catch
            End Try

        End If
    End Sub

    Private Sub DeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeToolStripMenuItem.Click
        If lstComputers.SelectedItems.Count >= 1 Then
            Dim msg As String
            If lstComputers.SelectedItems.Count = 1 Then
                msg = "Are you sure that you want to clear ALL of the logs for " & lstComputers.SelectedItems(0).Text & " and remove it from the log list?"

            Else
                msg = "Are you sure that you want to clear ALL of the logs for the selected computers and remove them from the log list?"

            End If
            If MsgBox(msg, MsgBoxStyle.YesNo, "Clear all logs?") = MsgBoxResult.Yes Then
                ' A failed delete is reported, and the loop goes on with the next computer.
                For i = 0 To lstComputers.SelectedItems.Count - 1
                    Dim fname As String = GetClientsPath() & "\" & lstComputers.SelectedItems(i).Text & "_maint.xml"
                    If IO.File.Exists(fname) Then
                        Try
                            File.Delete(fname)
                        Catch ex As Exception
                            MsgBox("Could not clear the logs for " & lstComputers.SelectedItems(i).Text & ": " & ex.Message, MsgBoxStyle.Exclamation, "Error")
                        End Try
                    End If
                Next
                ' This rebuilds the list without the deleted computers. The log list is
                ' cleared only when the shown computer's file is gone.
                If Not File.Exists(GetClientsPath() & "\" & SelComputer & "_maint.xml") Then
                    lstLogs.Items.Clear()
                    SelComputer = ""
                End If
                FillComputers()
            End If
        End If
    End Sub

    Private Sub LeteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeteToolStripMenuItem.Click
        If lstComputers.SelectedItems.Count > 0 Then

            ' Reloads the entries of the first selected computer only.
            FillLogs(lstComputers.SelectedItems(0).Text)
        End If
    End Sub

    Private Sub RefreshEntriesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshEntriesToolStripMenuItem.Click
        If lstComputers.SelectedItems.Count > 0 Then

            FillLogs(lstComputers.SelectedItems(0).Text)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as PrintLogsToolStripMenuItem_Click.
    ''' </summary>
    Private Sub PrintLogEntriesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintLogEntriesToolStripMenuItem.Click
        If lstComputers.SelectedItems.Count > 0 Then
            Try
                For i = 0 To lstComputers.SelectedItems.Count - 1
                    CreateMaintPrintText(lstComputers.SelectedItems(i).Text)
                Next
            Catch
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Left empty, so a selection change alone, such as by keyboard, does not reload lstLogs.
    ''' </summary>
    Private Sub lstComputers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstComputers.SelectedIndexChanged

    End Sub
End Class
