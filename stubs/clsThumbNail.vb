' Stand-in for clsThumbNail.ThumbnailContainer, the control that fills frmMain's "thumbnail"
' tabs, written from frmMain, its only caller. The real control renders live VNC thumbnails; this
' one draws none: it lists the computers added to the tab and raises Connect, GotoComputer and
' ShouldClose when the user asks (double-click or the context menu). A tab's computers are kept
' in tm_<tab>.xml and its folders in tm_<tab>.ini ([Settings] TempFiles, Archives) beside the
' program, the files frmMain looks for when it reloads thumbnail tabs.
Imports System.IO

Namespace clsThumbNail

    Public Class ThumbnailContainer
        Inherits Global.System.Windows.Forms.UserControl

        Private ReadOnly mTabName As String
        Private mTempPath As String = ""
        Private mArchivePath As String = ""
        Private ReadOnly lvw As New Global.System.Windows.Forms.ListView
        Private ReadOnly mnu As New Global.System.Windows.Forms.ContextMenuStrip

        Public Event Connect(ByVal Hostname As String, ByVal GroupName As String)
        Public Event GotoComputer(ByVal HostName As String, ByVal GroupName As String)
        Public Event ShouldClose(ByVal Name As String)
        Public Event dWrite(ByVal Text As String)

        ' One entry of the tab.
        Private Class Entry
            Public Address, Group, HostName, UserName, Password, Comment As String
            Public Flag1, Flag2 As Boolean
        End Class

        Public Sub New(ByVal enabled As Boolean, ByVal tabName As String, ByVal flag As Boolean, ByVal extra As String)
            mTabName = tabName
            lvw.Dock = Global.System.Windows.Forms.DockStyle.Fill
            lvw.View = Global.System.Windows.Forms.View.Details
            lvw.FullRowSelect = True
            lvw.HideSelection = False
            lvw.Columns.Add("Computer", 160)
            lvw.Columns.Add("Address", 110)
            lvw.Columns.Add("Group", 110)
            lvw.Columns.Add("Comment", 200)
            mnu.Items.Add("Connect", Nothing, Sub() RaiseForSelected(True))
            mnu.Items.Add("Go to computer", Nothing, Sub() RaiseForSelected(False))
            mnu.Items.Add("Remove from tab", Nothing, Sub() RemoveSelected())
            mnu.Items.Add(New Global.System.Windows.Forms.ToolStripSeparator)
            mnu.Items.Add("Close tab", Nothing, Sub() RaiseEvent ShouldClose(mTabName))
            lvw.ContextMenuStrip = mnu
            AddHandler lvw.DoubleClick, Sub() RaiseForSelected(True)
            Controls.Add(lvw)
        End Sub

        Private ReadOnly Property XmlPath() As String
            Get
                Return Path.Combine(Global.System.Windows.Forms.Application.StartupPath, "tm_" & mTabName & ".xml")
            End Get
        End Property

        Private ReadOnly Property IniPath() As String
            Get
                Return Path.Combine(Global.System.Windows.Forms.Application.StartupPath, "tm_" & mTabName & ".ini")
            End Get
        End Property

        ' Adds (or updates) a computer on the tab and saves the tab.
        Public Sub AddComputer(ByVal address As String, ByVal groupName As String, ByVal hostName As String, ByVal userName As String, ByVal password As String, ByVal comment As String, ByVal flag1 As Boolean, ByVal flag2 As Boolean, ByVal tempPath As String, ByVal archivePath As String)
            Try
                Dim en As New Entry With {.Address = address & "", .Group = groupName & "", .HostName = hostName & "", .UserName = userName & "", .Password = password & "", .Comment = comment & "", .Flag1 = flag1, .Flag2 = flag2}
                ShowEntry(en)
                If tempPath & "" <> "" Then mTempPath = tempPath
                If archivePath & "" <> "" Then mArchivePath = archivePath
                Save()
            Catch ex As Exception
                RaiseEvent dWrite(ex.ToString)
            End Try
        End Sub

        ' Reloads the computers saved for this tab.
        Public Sub LoadThumbnails()
            Try
                If File.Exists(XmlPath) Then
                    Dim doc As XElement = XElement.Load(XmlPath)
                    mTempPath = CStr(doc.Attribute("TempFiles")) & ""
                    mArchivePath = CStr(doc.Attribute("Archives")) & ""
                    For Each x As XElement In doc.Elements("Computer")
                        ShowEntry(New Entry With {.Address = CStr(x.Attribute("Address")) & "", .Group = CStr(x.Attribute("Group")) & "",
                                  .HostName = CStr(x.Attribute("HostName")) & "", .UserName = CStr(x.Attribute("UserName")) & "",
                                  .Password = CStr(x.Attribute("Password")) & "", .Comment = CStr(x.Attribute("Comment")) & "",
                                  .Flag1 = CStr(x.Attribute("Flag1")) = "True", .Flag2 = CStr(x.Attribute("Flag2")) = "True"})
                    Next
                End If
            Catch ex As Exception
                RaiseEvent dWrite(ex.ToString)
            End Try
        End Sub

        ' Called before the tab is removed; the saved files stay (frmMain deletes them if asked).
        Public Sub Close()
            lvw.Items.Clear()
        End Sub

        Private Sub ShowEntry(ByVal en As Entry)
            For Each it As Global.System.Windows.Forms.ListViewItem In lvw.Items
                Dim old As Entry = CType(it.Tag, Entry)
                If String.Equals(old.HostName, en.HostName, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(old.Group, en.Group, StringComparison.OrdinalIgnoreCase) Then
                    lvw.Items.Remove(it)
                    Exit For
                End If
            Next
            Dim item As New Global.System.Windows.Forms.ListViewItem(New String() {If(en.HostName <> "", en.HostName, en.Address), en.Address, en.Group, en.Comment})
            item.Tag = en
            lvw.Items.Add(item)
        End Sub

        Private Sub RaiseForSelected(ByVal connectTo As Boolean)
            For Each it As Global.System.Windows.Forms.ListViewItem In lvw.SelectedItems
                Dim en As Entry = CType(it.Tag, Entry)
                Dim host As String = If(en.HostName <> "", en.HostName, en.Address)
                If connectTo Then
                    RaiseEvent Connect(host, en.Group)
                Else
                    RaiseEvent GotoComputer(host, en.Group)
                    Exit For
                End If
            Next
        End Sub

        Private Sub RemoveSelected()
            For Each it As Global.System.Windows.Forms.ListViewItem In lvw.SelectedItems.Cast(Of Global.System.Windows.Forms.ListViewItem).ToList()
                lvw.Items.Remove(it)
            Next
            Save()
        End Sub

        Private Sub Save()
            Try
                Dim doc As New XElement("Thumbnails", New XAttribute("TempFiles", mTempPath & ""), New XAttribute("Archives", mArchivePath & ""))
                For Each it As Global.System.Windows.Forms.ListViewItem In lvw.Items
                    Dim en As Entry = CType(it.Tag, Entry)
                    doc.Add(New XElement("Computer", New XAttribute("Address", en.Address), New XAttribute("Group", en.Group),
                                         New XAttribute("HostName", en.HostName), New XAttribute("UserName", en.UserName),
                                         New XAttribute("Password", en.Password), New XAttribute("Comment", en.Comment),
                                         New XAttribute("Flag1", en.Flag1.ToString), New XAttribute("Flag2", en.Flag2.ToString)))
                Next
                doc.Save(XmlPath)
                File.WriteAllText(IniPath, "[Settings]" & vbCrLf & "TempFiles=" & mTempPath & vbCrLf & "Archives=" & mArchivePath & vbCrLf)
            Catch ex As Exception
                RaiseEvent dWrite(ex.ToString)
            End Try
        End Sub
    End Class

End Namespace
