Public Class WebSiteVirtualPathComparer
    Implements System.Collections.Generic.IComparer(Of WebSite)

    Public Function Compare(ByVal x As WebSite, ByVal y As WebSite) As Integer Implements System.Collections.Generic.IComparer(Of WebSite).Compare
        ' The Boolean converts to Integer: -1 when x sorts first, otherwise 0.
        Return x.VirtualPath < y.VirtualPath
    End Function
End Class
