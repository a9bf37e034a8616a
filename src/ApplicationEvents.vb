Namespace My

    Partial Friend Class MyApplication

        Private _webSiteCollection As New WebSiteCollection

        ''' <summary>
        ''' The program's sites, kept in WebSites.xml beside the program from one run to the next.
        ''' </summary>
        Public ReadOnly Property WebSiteCollection() As WebSiteCollection
            Get
                Return _webSiteCollection
            End Get
        End Property

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            LoadWebSites(Path.Combine(System.Windows.Forms.Application.StartupPath, "WebSites.xml"))
        End Sub

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
            SaveWebSites(Path.Combine(System.Windows.Forms.Application.StartupPath, "WebSites.xml"))
        End Sub

        ''' <summary>
        ''' Adds the sites of the file and starts those saved running. No file: nothing is added.
        ''' </summary>
        Friend Sub LoadWebSites(ByVal iFile As String)
            If Not File.Exists(iFile) Then Return
            Dim lDocument As New Xml.XmlDocument
            lDocument.Load(iFile)
            For Each lElement As Xml.XmlElement In lDocument.DocumentElement.SelectNodes("WebSite")
                Dim lCount As Integer = _webSiteCollection.Count
                Dim lWebSite As New WebSite(lElement.GetAttribute("Guid"), CBool(lElement.GetAttribute("Enabled")), _
                                            lElement.GetAttribute("Name"), CInt(lElement.GetAttribute("Port")), _
                                            lElement.GetAttribute("VirtualPath"), General.MakeAbsolute(lElement.GetAttribute("PhysicalPath")))
                ' A site whose port is busy has already been replaced by TryStart with a copy on another port.
                If _webSiteCollection.Count = lCount Then _webSiteCollection.Add(lWebSite)
            Next
        End Sub

        ''' <summary>
        ''' Writes the sites to the file, then stops the running ones.
        ''' </summary>
        Friend Sub SaveWebSites(ByVal iFile As String)
            Dim lDocument As New Xml.XmlDocument
            Dim lRoot As Xml.XmlNode = lDocument.AppendChild(lDocument.CreateElement("WebSites"))
            For Each lWebSite As WebSite In _webSiteCollection
                Dim lElement As Xml.XmlElement = lRoot.AppendChild(lDocument.CreateElement("WebSite"))
                lElement.SetAttribute("Guid", lWebSite.Guid)
                lElement.SetAttribute("Enabled", lWebSite.Enabled.ToString)
                lElement.SetAttribute("Name", lWebSite.Name)
                lElement.SetAttribute("Port", lWebSite.Port.ToString)
                lElement.SetAttribute("VirtualPath", lWebSite.VirtualPath)
                lElement.SetAttribute("PhysicalPath", General.MakeRelative(lWebSite.PhysicalPath))
            Next
            lDocument.Save(iFile)
            For Each lWebSite As WebSite In _webSiteCollection
                If lWebSite.Enabled Then lWebSite.Stop()
            Next
        End Sub

    End Class

End Namespace
