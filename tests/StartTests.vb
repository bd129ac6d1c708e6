Imports System.IO
Imports Xunit

''' <summary>
''' The program's start, through frmMain as main.vb makes it, on a fresh settings root.
''' </summary>
Public Class StartTests
    Implements IDisposable

    Private ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "eldarix-start-" & Guid.NewGuid().ToString("N"))

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Directory.Delete(Root, True)
        Catch
        End Try
    End Sub

    <Fact>
    Public Sub MainWindowShowsDefaultGroupAndASecondStartReadsTheSameData()
        Dim f As EldaRix.frmMain = StartMainWindow(Root)
        Try
            Assert.True(f.Visible)
            Assert.Contains("**TRIAL**", f.Text)
            Assert.True(f.MainMenuStrip.Visible)
            Assert.True(f.MainMenuStrip.Items.Count > 0)
            Dim tree As TreeView = CType(f.Controls.Find("GroupsTree", True)(0), TreeView)
            Assert.True(tree.Visible)
            Assert.Equal("Default Group", tree.Nodes(0).Nodes(0).Text)
            Assert.True(File.Exists(Path.Combine(Root, "data", "vncscan.mdb")))
            ' A computer added to the group is kept for the next start.
            EldaRix.Module1.gComputer.AddNewComputer("PC-START", "Default Group", "127.0.0.1")
        Finally
            CloseMainWindow(f)
        End Try

        f = StartMainWindow(Root)
        Try
            Dim tree As TreeView = CType(f.Controls.Find("GroupsTree", True)(0), TreeView)
            Assert.Equal("Default Group", tree.SelectedNode.Text)
            Assert.True(f.lstClients.Visible)
            Assert.Contains("PC-START", f.lstClients.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Finally
            CloseMainWindow(f)
        End Try
    End Sub

End Class
