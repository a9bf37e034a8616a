''' <summary>
''' The Boolean converts to Integer: -1 when x's name sorts first, otherwise 0.
''' </summary>
Public Class WebSiteNameComparer
    Implements System.Collections.Generic.IComparer(Of WebSite)

    Public Function Compare(ByVal x As WebSite, ByVal y As WebSite) As Integer Implements System.Collections.Generic.IComparer(Of WebSite).Compare
        Return x.Name < y.Name
    End Function
End Class
