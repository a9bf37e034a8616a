''' <summary>
''' Orders WebSite objects ascending by Name using that value's own CompareTo; a Nothing x or y
''' throws.
''' </summary>
Public Class WebSiteNameComparer
    Implements System.Collections.Generic.IComparer(Of WebSite)

    Public Function Compare(ByVal x As WebSite, ByVal y As WebSite) As Integer Implements System.Collections.Generic.IComparer(Of WebSite).Compare
        Return x.Name.CompareTo(y.Name)
    End Function
End Class
