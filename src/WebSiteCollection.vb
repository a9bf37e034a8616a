''' <summary>
''' List of live sites; ItemByGuid returns the first exact Guid match, or Nothing.
''' </summary>
Public Class WebSiteCollection
    Inherits List(Of WebSite)
    Public Function ItemByGuid(ByVal iguid As String) As WebSite
        For Each lItem As WebSite In Me
            If lItem.Guid = iguid Then
                Return lItem
            End If
        Next
        Return Nothing
    End Function
End Class
