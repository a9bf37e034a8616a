''' <summary>
''' Orders WebSite objects by VirtualPath, delegating to that value's CompareTo; passing Nothing for
''' either site throws.
''' </summary>
Public Class WebSiteVirtualPathComparer
    Implements System.Collections.Generic.IComparer(Of WebSite)

    Public Function Compare(ByVal x As WebSite, ByVal y As WebSite) As Integer Implements System.Collections.Generic.IComparer(Of WebSite).Compare
        Return x.VirtualPath.CompareTo(y.VirtualPath)
    End Function
End Class
