' Stand-in for the ListViewEx library (namespace ListViewEx, class ListViewEx), written from
' frmMain.lstClients, its only caller: a ListView with in-place sub-item editing. Clicking a
' sub-item (column 1 or later) of the row that was already selected opens a text box over the
' cell; Enter or leaving the box ends the edit and raises SubItemEndEditing, whose DisplayText
' (which the handler may change) becomes the cell's text. Escape cancels without the event.
' Files import this namespace, so it holds no other public type.

Namespace ListViewEx

    Public Class SubItemEndEditingEventArgs
        Inherits EventArgs

        Public Sub New(ByVal item As Global.System.Windows.Forms.ListViewItem, ByVal subItem As Integer, ByVal displayText As String)
            Me.Item = item
            Me.SubItem = subItem
            Me.DisplayText = displayText
        End Sub

        Public Property Item As Global.System.Windows.Forms.ListViewItem
        ' Column index of the edited cell.
        Public Property SubItem As Integer
        ' The text typed; what is left here after the handlers is shown in the cell.
        Public Property DisplayText As String
    End Class

    Public Class ListViewEx
        Inherits Global.System.Windows.Forms.ListView

        Private ReadOnly txtEdit As New Global.System.Windows.Forms.TextBox
        Private ReadOnly tmrClick As New Global.System.Windows.Forms.Timer
        Private editItem As Global.System.Windows.Forms.ListViewItem
        Private editSubItem As Integer
        Private pendingItem As Global.System.Windows.Forms.ListViewItem
        Private pendingSubItem As Integer
        Private wasSelected As Boolean

        Public Event SubItemEndEditing(ByVal sender As Object, ByVal e As SubItemEndEditingEventArgs)

        Public Sub New()
            txtEdit.Visible = False
            txtEdit.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
            AddHandler txtEdit.KeyDown, AddressOf txtEdit_KeyDown
            AddHandler txtEdit.LostFocus, Sub() EndEditing(True)
            Controls.Add(txtEdit)
            ' A second click within the double-click time is a double-click (the list's own
            ' action), not an edit.
            tmrClick.Interval = Global.System.Windows.Forms.SystemInformation.DoubleClickTime
            AddHandler tmrClick.Tick, AddressOf tmrClick_Tick
        End Sub

        ' Opens the editor over the cell (item, subItem).
        Public Sub StartEditing(ByVal item As Global.System.Windows.Forms.ListViewItem, ByVal subItem As Integer)
            If item Is Nothing OrElse item.ListView IsNot Me OrElse subItem < 0 OrElse subItem >= Columns.Count Then Exit Sub
            EndEditing(True)
            While item.SubItems.Count <= subItem
                item.SubItems.Add("")
            End While
            editItem = item
            editSubItem = subItem
            item.EnsureVisible()
            txtEdit.Bounds = CellBounds(item, subItem)
            txtEdit.Text = item.SubItems(subItem).Text
            txtEdit.Visible = True
            txtEdit.BringToFront()
            txtEdit.Focus()
            txtEdit.SelectAll()
        End Sub

        ' Ends the edit; acceptChanges raises SubItemEndEditing and stores its DisplayText.
        Public Sub EndEditing(ByVal acceptChanges As Boolean)
            If editItem Is Nothing Then Exit Sub
            Dim item As Global.System.Windows.Forms.ListViewItem = editItem
            Dim subItem As Integer = editSubItem
            editItem = Nothing
            txtEdit.Visible = False
            If acceptChanges Then
                Dim e As New SubItemEndEditingEventArgs(item, subItem, txtEdit.Text)
                RaiseEvent SubItemEndEditing(Me, e)
                If item.ListView Is Me AndAlso subItem < item.SubItems.Count Then item.SubItems(subItem).Text = e.DisplayText
            End If
            Focus()
        End Sub

        Private Function CellBounds(ByVal item As Global.System.Windows.Forms.ListViewItem, ByVal subItem As Integer) As Rectangle
            Dim row As Rectangle = item.Bounds
            Dim x As Integer = row.Left
            Dim col As Global.System.Windows.Forms.ColumnHeader = Columns(subItem)
            For Each c As Global.System.Windows.Forms.ColumnHeader In Columns
                If c.DisplayIndex < col.DisplayIndex Then x += c.Width
            Next
            Return New Rectangle(x, row.Top, col.Width, row.Height)
        End Function

        ' Column under the point x of a row, by display order.
        Private Function ColumnAt(ByVal item As Global.System.Windows.Forms.ListViewItem, ByVal x As Integer) As Integer
            Dim left As Integer = item.Bounds.Left
            Dim ordered As New List(Of Global.System.Windows.Forms.ColumnHeader)
            For Each c As Global.System.Windows.Forms.ColumnHeader In Columns
                ordered.Add(c)
            Next
            ordered.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
            For Each c As Global.System.Windows.Forms.ColumnHeader In ordered
                If x >= left AndAlso x < left + c.Width Then Return c.Index
                left += c.Width
            Next
            Return -1
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As Global.System.Windows.Forms.MouseEventArgs)
            Dim item As Global.System.Windows.Forms.ListViewItem = GetItemAt(e.X, e.Y)
            wasSelected = item IsNot Nothing AndAlso item.Selected AndAlso SelectedItems.Count = 1
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As Global.System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseUp(e)
            tmrClick.Stop()
            If e.Button <> Global.System.Windows.Forms.MouseButtons.Left OrElse View <> Global.System.Windows.Forms.View.Details OrElse Not wasSelected Then Exit Sub
            Dim item As Global.System.Windows.Forms.ListViewItem = GetItemAt(e.X, e.Y)
            If item Is Nothing Then Exit Sub
            Dim col As Integer = ColumnAt(item, e.X)
            If col < 1 Then Exit Sub
            pendingItem = item
            pendingSubItem = col
            tmrClick.Start()
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            tmrClick.Stop()
            pendingItem = Nothing
            MyBase.OnDoubleClick(e)
        End Sub

        Private Sub tmrClick_Tick(ByVal sender As Object, ByVal e As EventArgs)
            tmrClick.Stop()
            If pendingItem IsNot Nothing Then StartEditing(pendingItem, pendingSubItem)
            pendingItem = Nothing
        End Sub

        Private Sub txtEdit_KeyDown(ByVal sender As Object, ByVal e As Global.System.Windows.Forms.KeyEventArgs)
            If e.KeyCode = Global.System.Windows.Forms.Keys.Enter Then
                e.Handled = True
                EndEditing(True)
            ElseIf e.KeyCode = Global.System.Windows.Forms.Keys.Escape Then
                e.Handled = True
                EndEditing(False)
            End If
        End Sub

        Protected Overrides Sub OnColumnWidthChanged(ByVal e As Global.System.Windows.Forms.ColumnWidthChangedEventArgs)
            EndEditing(True)
            MyBase.OnColumnWidthChanged(e)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then tmrClick.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
