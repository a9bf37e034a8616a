Public Class WebSitePhysicalPathComparer
    Implements System.Collections.Generic.IComparer(Of WebSite)
    ''' <summary>
    ''' The Boolean converts to Integer: -1 when x's path sorts first, otherwise 0.
    ''' </summary>
    Public Function Compare(ByVal x As WebSite, ByVal y As WebSite) As Integer Implements System.Collections.Generic.IComparer(Of WebSite).Compare
        Return x.PhysicalPath < y.PhysicalPath
    End Function
End Class
