''' <summary>
''' Stores only the guid and looks the site up on every access. InitValues needs that guid to be
''' present in the application's collection.
''' </summary>
Public Class WebSiteListViewItem
    Inherits ListViewItem


    Public ReadOnly Property WebSite() As WebSite
        Get
            Return My.Application.WebSiteCollection.ItemByGuid(_guid)
        End Get
    End Property
    Private _guid As String
    Public Sub New(ByVal iguid As String)
        _guid = iguid
        InitValues()
    End Sub

    Public Sub InitValues()
        Dim lColor As Color
        Dim lfont As Font
        ' Image 0 marks a running site and image 1 a stopped one.
        If WebSite.Enabled Then
            ImageIndex = 0
            lfont = New Font(Font, FontStyle.Bold)
            lColor = Color.Black
        Else
            ImageIndex = 1
            lfont = New Font(Font, FontStyle.Regular)
            lColor = Color.Gray
        End If

        SubItems.Clear()
        ' The subitems run name, port, physical path, virtual path, and the columns must follow
        ' the same order. The name is the item's own text, since Mono's Clear leaves one subitem.
        Text = WebSite.Name
        ForeColor = lColor
        Font = lfont
        SubItems.Add(WebSite.Port, lColor, BackColor, lfont)
        SubItems.Add(WebSite.PhysicalPath, lColor, BackColor, lfont)
        SubItems.Add(WebSite.VirtualPath, lColor, BackColor, lfont)
    End Sub
End Class
