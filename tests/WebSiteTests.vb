''' <summary>
''' Checks a site against its real HTTP behaviour: it serves the files of its folder while enabled
''' and nothing once stopped, it moves off a busy port, and it comes back unchanged from a save and
''' load. The tests also cover how list items show a site and how WebSiteData refuses bad values and
''' derives its default name from the port. Each test fetches pages through Fetch and reads the
''' shared collection through Sites.
''' </summary>
Public Class WebSiteTests
    Inherits SiteTest

    <Fact>
    Public Sub RunningSiteServesItsFolderUntilStopped()
        ' A nested virtual path checks that the path prefix is stripped before the file is looked
        ' up.
        Dim lWebSite As WebSite = AddSite(True, "site", "/v/w")
        Directory.CreateDirectory(Path.Combine(lWebSite.PhysicalPath, "sub"))
        File.WriteAllText(Path.Combine(lWebSite.PhysicalPath, "sub", "a.txt"), "file a")
        Assert.Equal("file a", Fetch(lWebSite.Port, "/v/w/sub/a.txt"))
        ' A request for a folder gets default.htm, which NewFolder writes as "home".
        Assert.Equal("home", Fetch(lWebSite.Port, "/v/w/"))
        Assert.Equal("404", Fetch(lWebSite.Port, "/v/w/missing.txt"))
        lWebSite.Enabled = False
        ' Fetch gives Nothing only when nothing listens, so this shows that disabling the site
        ' stopped its server.
        Assert.Null(Fetch(lWebSite.Port, "/v/w/"))
    End Sub

    <Fact>
    Public Sub SiteBuiltRunningOnABusyPortServesOnAnother()
        Dim lPort As Integer = PortHelper.RandomPortAvailable
        ' Holding the port on loopback makes it busy before the site tries to start on it.
        Dim lHolder As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, lPort)
        lHolder.Start()
        Try
            ' The test never adds this site itself. It expects the collection to hold exactly one
            ' site with the same guid on a different port, a replacement made when the busy port
            ' refused the start.
            Dim lWebSite As New WebSite("stored", True, "site", lPort, "/", NewFolder())
            Dim lMoved As WebSite = Sites.Single
            Assert.Equal("stored", lMoved.Guid)
            Assert.NotEqual(lPort, lMoved.Port)
            Assert.Equal("home", Fetch(lMoved.Port, "/"))
        Finally
            lHolder.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub SavedSitesAreReadBackAndTheRunningOnesServeAgain()
        Dim lSaved As WebSite() = {AddSite(True, "running", "/r"), AddSite(False, "stopped")}
        Dim lFile As String = Path.GetTempFileName
        My.Application.SaveWebSites(lFile)
        Assert.Contains("PhysicalPath=""[drive]:\", File.ReadAllText(lFile))
        ' Besides writing the file, SaveWebSites stops the running sites, so nothing answers on
        ' the port.
        Assert.Null(Fetch(lSaved(0).Port, "/r/"))
        ' The collection is cleared so that LoadWebSites, which only appends, fills an empty
        ' collection.
        Sites.Clear()
        My.Application.LoadWebSites(lFile)
        ' Describe compares every stored field, including Enabled, and the physical path goes
        ' through MakeRelative and then MakeAbsolute.
        Assert.Equal(lSaved.Select(AddressOf Describe), Sites.Select(AddressOf Describe))
        Assert.Equal("home", Fetch(lSaved(0).Port, "/r/"))
    End Sub

    Private Shared Function Describe(ByVal iWebSite As WebSite) As String
        With iWebSite
            Return String.Join("|", .Guid, .Name, .Port, .VirtualPath, .PhysicalPath, .Enabled)
        End With
    End Function

    <Fact>
    Public Sub ListItemsShowEachValueUnderItsColumn()
        Dim lRunning As WebSite = AddSite(True, "running", "/r")
        Dim lStopped As WebSite = AddSite(False, "stopped")
        Dim lItem As New WebSiteListViewItem(lRunning.Guid)
        Assert.Equal({"running", lRunning.Port.ToString, lRunning.PhysicalPath, "/r"}, Columns(lItem))
        ' A running site shows image 0 in bold, and a stopped one shows image 1 in gray.
        Assert.Equal(0, lItem.ImageIndex)
        Assert.True(lItem.Font.Bold)
        lItem = New WebSiteListViewItem(lStopped.Guid)
        Assert.Equal({"stopped", lStopped.Port.ToString, lStopped.PhysicalPath, "/"}, Columns(lItem))
        Assert.Equal(1, lItem.ImageIndex)
        Assert.Equal(Color.Gray, lItem.ForeColor)
    End Sub

    Friend Shared Function Columns(ByVal iItem As ListViewItem) As String()
        Return iItem.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray
    End Function

    <Fact>
    Public Sub SiteDataRefusesBadValuesAndTidiesTheRest()
        Dim lData As New WebSiteData(PortHelper.RandomPortAvailable)
        Dim lBefore As String = lData.Name & lData.Port & lData.PhysicalPath
        ' Held on the address that PortHelper tests: the first of the machine's host entry.
        Dim lHolder As New Net.Sockets.TcpListener(Net.Dns.GetHostEntry(Environment.MachineName).AddressList(0), PortHelper.RandomPortAvailable)
        lHolder.Start()
        Dim lAlerts As New List(Of String)
        ' Each of the three bad values opens its own Alert box. WithDialogs records its caption
        ' and closes it.
        WithDialogs(Sub()
                        lData.Name = ""
                        lData.Port = CType(lHolder.LocalEndpoint, Net.IPEndPoint).Port
                        lData.PhysicalPath = Path.Combine(NewFolder(), "missing")
                    End Sub, Sub(f)
                                 lAlerts.Add(f.Text)
                                 f.Close()
                             End Sub)
        lHolder.Stop()
        Assert.Equal({"Alert", "Alert", "Alert"}, lAlerts)
        ' Refused values leave the data exactly as it was.
        Assert.Equal(lBefore, lData.Name & lData.Port & lData.PhysicalPath)
        lData.VirtualPath = "a//b"
        ' Doubled slashes collapse and a leading slash is added.
        Assert.Equal("/a/b", lData.VirtualPath)
        lData.Port = New PortEditor().EditValue(Nothing, Nothing, lData.Port)
        ' While the name is still the default one, it follows the port. Once set to "mine", it
        ' stays put.
        Assert.Equal("WebSite on Port:" & lData.Port, lData.Name)
        lData.Name = "mine"
        lData.Port = PortHelper.RandomPortAvailable
        Assert.Equal("mine", lData.Name)
    End Sub

End Class
