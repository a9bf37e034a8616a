''' <summary>
''' A list view of site rows that finds a row by its site's Guid and keeps the sort column and
''' direction.
''' </summary>
Public Class WebSiteListView
    Inherits ListView

    Public Property SortColumn() As Integer = 0
    Public Property SortDirection() As Boolean = True

    Public Function ItemByGuid(ByVal iGuid As String) As WebSiteListViewItem
        ' Each item is cast to WebSiteListViewItem, and its site is looked up in the application
        ' collection on every access.
        For Each lItem As WebSiteListViewItem In Items
            If lItem.WebSite.Guid = iGuid Then
                Return lItem
            End If
        Next
        Return Nothing
    End Function

    Protected Overrides Sub OnItemSelectionChanged(ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs)
        If Not e.IsSelected Then
            e.Item.Focused = False
        End If
        MyBase.OnItemSelectionChanged(e)
    End Sub
End Class
