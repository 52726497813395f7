''' <summary>
''' Sorts a list by the clicked column, the other way on a second click of the same column.
''' </summary>
Public NotInheritable Class ColumnSorter
	Implements IComparer

	Private column As Integer
	Private descending As Boolean

	Public Shared Sub SortBy(ByVal list As ListView, ByVal e As ColumnClickEventArgs)
		Dim sorter As ColumnSorter = TryCast(list.ListViewItemSorter, ColumnSorter)
		If sorter Is Nothing Then
			sorter = New ColumnSorter()
		Else
			sorter.descending = (sorter.column = e.Column) AndAlso Not sorter.descending
		End If
		sorter.column = e.Column
		list.ListViewItemSorter = sorter
		list.Sort()
	End Sub

	Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
		Dim result As Integer = String.Compare(CType(x, ListViewItem).SubItems(column).Text, CType(y, ListViewItem).SubItems(column).Text)
		If descending Then Return -result
		Return result
	End Function
End Class
