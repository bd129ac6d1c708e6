Imports System.Globalization

''' <summary>
''' Compares two ListView rows by the text of one column, read as text, number or date
''' (ColumnType, which DetectColumnType finds). SortOrder is the order the list is set up with;
''' each InvertSortOrder turns the result round, so calling it on every column click toggles
''' between ascending and descending; a new sorter's first call gives SortOrder itself.
''' </summary>
Public Class ListViewItemSorterClass
    Implements IComparer

    Public Enum ColumnDataType
        Text
        Number
        DateTime
    End Enum

    Public Column As Integer = 0
    Public ColumnType As ColumnDataType = ColumnDataType.Text
    Public SortOrder As SortOrder = SortOrder.Ascending
    ''' <summary>
    ''' Binary compares case-sensitively, Text ignores case.
    ''' </summary>
    Public CompareMethod As CompareMethod = CompareMethod.Binary
    ''' <summary>
    ''' True compares character codes from the left up to the first difference, the shorter text
    ''' first when one is the start of the other; False compares by the culture's rules.
    ''' </summary>
    Public CompareFromLeftToDiff As Boolean = False
    ''' <summary>
    ''' The culture for text and dates; "iv" or "" is the invariant culture.
    ''' </summary>
    Public CultureInfoName As String = "iv"
    Private Inverted As Boolean = True

    Public Sub InvertSortOrder()
        Inverted = Not Inverted
    End Sub

    ''' <summary>
    ''' Number when every non-empty cell of the column is a number, DateTime when every one is a
    ''' date, else Text.
    ''' </summary>
    Public Function DetectColumnType(ByVal List As ListView, ByVal ColumnIndex As Integer) As ColumnDataType
        Dim AllNumbers As Boolean = True
        Dim AllDates As Boolean = True
        Dim Any As Boolean = False
        Dim d As Double
        Dim dt As Date
        For Each Item As ListViewItem In List.Items
            Dim s As String = CellText(Item, ColumnIndex)
            If s <> "" Then
                Any = True
                If Not Double.TryParse(s, NumberStyles.Any, Culture, d) Then AllNumbers = False
                If Not Date.TryParse(s, Culture, DateTimeStyles.None, dt) Then AllDates = False
            End If
        Next
        If Not Any Then Return ColumnDataType.Text
        If AllNumbers Then Return ColumnDataType.Number
        If AllDates Then Return ColumnDataType.DateTime
        Return ColumnDataType.Text
    End Function

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim a As String = CellText(CType(x, ListViewItem), Column)
        Dim b As String = CellText(CType(y, ListViewItem), Column)
        Dim Result As Integer
        Select Case ColumnType
            Case ColumnDataType.Number
                Dim da, db As Double
                Double.TryParse(a, NumberStyles.Any, Culture, da)
                Double.TryParse(b, NumberStyles.Any, Culture, db)
                Result = da.CompareTo(db)
            Case ColumnDataType.DateTime
                Dim da, db As Date
                Date.TryParse(a, Culture, DateTimeStyles.None, da)
                Date.TryParse(b, Culture, DateTimeStyles.None, db)
                Result = da.CompareTo(db)
            Case Else
                If CompareMethod = CompareMethod.Text Then
                    a = a.ToLower(Culture)
                    b = b.ToLower(Culture)
                End If
                If CompareFromLeftToDiff Then
                    Result = String.CompareOrdinal(a, b)
                Else
                    Result = String.Compare(a, b, False, Culture)
                End If
        End Select
        If SortOrder = SortOrder.Descending Then Result = -Result
        If Inverted Then Result = -Result
        Return Result
    End Function

    Private Function Culture() As CultureInfo
        Try
            If CultureInfoName <> "" And CultureInfoName <> "iv" Then Return CultureInfo.GetCultureInfo(CultureInfoName)
        Catch ex As Exception
        End Try
        Return CultureInfo.InvariantCulture
    End Function

    Private Shared Function CellText(ByVal Item As ListViewItem, ByVal ColumnIndex As Integer) As String
        If Item Is Nothing OrElse ColumnIndex < 0 OrElse ColumnIndex >= Item.SubItems.Count Then Return ""
        Return Item.SubItems(ColumnIndex).Text
    End Function
End Class
