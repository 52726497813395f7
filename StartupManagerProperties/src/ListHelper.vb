''' <summary>
''' Removes every selected row of a ListView, then selects and scrolls to the row that took the
''' first removed row's place and focuses the list.
''' </summary>
Public NotInheritable Class ListHelper

#Region " Constructor "
  Public Sub New()
  End Sub

#End Region

#Region " Methods "
  Public Shared Sub RemoveSelectedEntries(ByVal list As ListView)
    If list.SelectedItems.Count > 0 Then
      Dim index As Short = CShort(list.SelectedItems(0).Index)

      For Each item As ListViewItem In list.SelectedItems
        item.Remove()
      Next

      If list.Items.Count > 0 Then
        ' When no row is left at that index, selection wraps to row 0; removing row 4 of 5 selects
        ' row 0.
        If index = list.Items.Count Then
          list.Items(0).EnsureVisible()
          list.Items(0).Selected = True
        Else
          list.Items(index).EnsureVisible()
          list.Items(index).Selected = True
        End If
      End If

      list.Focus()
    End If
  End Sub

#End Region

End Class
