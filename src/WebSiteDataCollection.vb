''' <summary>
''' A serializable list of WebSiteData records, one per site.
''' </summary>
<Serializable()> _
Public Class WebSiteDataCollection
    Inherits List(Of WebSiteData)
End Class
