' Stand-in for SaveListView.ListViewSettings, written from frmMain (SaveListViewSettings /
' RestoreListViewSettings), its only caller: a serializable snapshot of a ListView's column
' layout (widths, display order, sort order) that frmMain writes to ListViewSettings.config with
' BinaryFormatter and later restores onto the list.

Namespace SaveListView

    <Serializable()>
    Public Class ListViewSettings
        Private ReadOnly mWidths() As Integer
        Private ReadOnly mOrder() As Integer
        Private ReadOnly mSorting As Integer

        Public Sub New(ByVal lv As Global.System.Windows.Forms.ListView)
            Dim n As Integer = lv.Columns.Count
            ReDim mWidths(n - 1)
            ReDim mOrder(n - 1)
            For i As Integer = 0 To n - 1
                mWidths(i) = lv.Columns(i).Width
                mOrder(i) = lv.Columns(i).DisplayIndex
            Next
            mSorting = CInt(lv.Sorting)
        End Sub

        ' Applies the saved layout to the columns lv has; a column count that changed since the
        ' save restores only the widths of the columns both have.
        Public Sub RestoreFormat(ByVal lv As Global.System.Windows.Forms.ListView)
            Dim n As Integer = Math.Min(lv.Columns.Count, mWidths.Length)
            lv.BeginUpdate()
            Try
                For i As Integer = 0 To n - 1
                    lv.Columns(i).Width = mWidths(i)
                Next
                If lv.Columns.Count = mOrder.Length Then
                    ' Placed from the first display position on, so earlier moves are not undone.
                    For d As Integer = 0 To n - 1
                        Dim i As Integer = Array.IndexOf(mOrder, d)
                        If i >= 0 Then lv.Columns(i).DisplayIndex = d
                    Next
                End If
                lv.Sorting = CType(mSorting, Global.System.Windows.Forms.SortOrder)
            Finally
                lv.EndUpdate()
            End Try
        End Sub
    End Class

End Namespace
