' Orders GroupRanks items by ascending Rank when sorting. Compare casts both arguments, so objects
' of any other type fail the cast.
Namespace VNCScanSettings
Public Class RankSorter
    Implements IComparer ' Implement this interface.

#Region " IComparer Implementation "

    Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

        Dim item1 As GroupRanks = CType(x, GroupRanks)
        Dim item2 As GroupRanks = CType(y, GroupRanks)

        Return item1.Rank - item2.Rank

    End Function
#End Region

End Class
End Namespace
