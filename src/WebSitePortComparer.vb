''' <summary>
''' Orders WebSite objects ascending by Port through Port's own CompareTo; a Nothing argument
''' throws.
''' </summary>
Public Class WebSitePortComparer
    Implements System.Collections.Generic.IComparer(Of WebSite)

    Public Function Compare(ByVal x As WebSite, ByVal y As WebSite) As Integer Implements System.Collections.Generic.IComparer(Of WebSite).Compare
        Return x.Port.CompareTo(y.Port)
    End Function
End Class
