' Orders ListView items by the text of one sub-item column, defaulting to column 0, as a
' non-generic IComparer sorter.
Imports System.Windows.Forms
Imports System.Collections

Friend Class ListViewItemComparer
    Implements IComparer
    Private col As Integer

    Public Sub New()
        col = 0
    End Sub

    Public Sub New(ByVal column As Integer)
        col = column
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
                    Implements System.Collections.IComparer.Compare
        ' Compares as strings, so numbers sort as text: "10" comes before "9".
        Return [String].Compare(CType(x, ListViewItem).SubItems(col).Text, CType(y, ListViewItem).SubItems(col).Text)
    End Function
End Class
