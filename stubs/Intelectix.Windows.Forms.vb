' Stand-in for Intelectix.Windows.Forms (ListViewSortManager, ListViewTextSort, ListViewIPSort),
' written from frmMain.lstClients_ColumnClick, its only caller: the manager is made for the
' clicked column with one comparer type per column, and Sort() orders the list by that column.

Namespace Intelectix.Windows.Forms

    ' Compares the text of one column.
    Public Class ListViewTextSort
        Implements IComparer

        Protected ReadOnly Column As Integer
        Protected ReadOnly Order As Global.System.Windows.Forms.SortOrder

        Public Sub New(ByVal column As Integer, ByVal order As Global.System.Windows.Forms.SortOrder)
            Me.Column = column
            Me.Order = order
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim r As Integer = CompareText(CellText(x), CellText(y))
            Return If(Order = Global.System.Windows.Forms.SortOrder.Descending, -r, r)
        End Function

        Protected Overridable Function CompareText(ByVal a As String, ByVal b As String) As Integer
            Return String.Compare(a, b, StringComparison.CurrentCultureIgnoreCase)
        End Function

        Private Function CellText(ByVal o As Object) As String
            Dim item As Global.System.Windows.Forms.ListViewItem = TryCast(o, Global.System.Windows.Forms.ListViewItem)
            If item Is Nothing OrElse Column >= item.SubItems.Count Then Return ""
            Return item.SubItems(Column).Text
        End Function
    End Class

    ' Compares dotted IPv4 addresses by value; text that is no address sorts after them by text.
    Public Class ListViewIPSort
        Inherits ListViewTextSort

        Public Sub New(ByVal column As Integer, ByVal order As Global.System.Windows.Forms.SortOrder)
            MyBase.New(column, order)
        End Sub

        Protected Overrides Function CompareText(ByVal a As String, ByVal b As String) As Integer
            Dim ka As Long = IPValue(a), kb As Long = IPValue(b)
            If ka >= 0 AndAlso kb >= 0 Then Return ka.CompareTo(kb)
            If ka >= 0 Then Return -1
            If kb >= 0 Then Return 1
            Return MyBase.CompareText(a, b)
        End Function

        Private Shared Function IPValue(ByVal s As String) As Long
            Dim parts() As String = Trim(s).Split("."c)
            If parts.Length <> 4 Then Return -1
            Dim v As Long = 0
            For Each p As String In parts
                Dim n As Integer
                If Not Integer.TryParse(p, n) OrElse n < 0 OrElse n > 255 Then Return -1
                v = v * 256 + n
            Next
            Return v
        End Function
    End Class

    Public Class ListViewSortManager
        Private ReadOnly mList As Global.System.Windows.Forms.ListView
        Private ReadOnly mTypes() As Type
        Private ReadOnly mColumn As Integer
        Private ReadOnly mOrder As Global.System.Windows.Forms.SortOrder

        ' types(i) is the comparer type of column i; column and order say how to sort.
        Public Sub New(ByVal list As Global.System.Windows.Forms.ListView, ByVal types() As Type, ByVal column As Integer, ByVal order As Global.System.Windows.Forms.SortOrder)
            mList = list
            mTypes = types
            mColumn = column
            mOrder = order
        End Sub

        Public Sub Sort()
            If mList Is Nothing OrElse mColumn < 0 Then Exit Sub
            Dim t As Type = GetType(ListViewTextSort)
            If mTypes IsNot Nothing AndAlso mColumn < mTypes.Length AndAlso mTypes(mColumn) IsNot Nothing Then t = mTypes(mColumn)
            Dim order As Global.System.Windows.Forms.SortOrder = If(mOrder = Global.System.Windows.Forms.SortOrder.None, Global.System.Windows.Forms.SortOrder.Ascending, mOrder)
            mList.ListViewItemSorter = CType(Activator.CreateInstance(t, mColumn, order), IComparer)
            mList.Sort()
        End Sub
    End Class

End Namespace
