''' <summary>
''' The Boolean converts to Integer: -1 when x's port is lower, otherwise 0.
''' </summary>
Public Class WebSitePortComparer
    Implements System.Collections.Generic.IComparer(Of WebSite)

    Public Function Compare(ByVal x As WebSite, ByVal y As WebSite) As Integer Implements System.Collections.Generic.IComparer(Of WebSite).Compare
        Return x.Port < y.Port
    End Function
End Class
