''' <summary>
''' Main window over the shared My.Application.WebSiteCollection: each command reads the selected
''' sites through SelectedWebSites, changes the collection or the sites' Enabled state, and then
''' calls FillList to rebuild every list item from the collection. FillList matches sites to items
''' by guid rather than by object, so a selection survives a site being replaced by a new object
''' with the same guid. Edit and delete turn a running site off before it is replaced or removed,
''' and New adds a site to the collection before enabling it.
''' </summary>
Public Class frmMain

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Text = My.Application.Info.Title
        ' Nothing is selected at first, so the list simply shows whatever the collection already
        ' holds.
        FillList(New List(Of WebSite))
    End Sub

    ''' <summary>
    ''' One item per site, in the collection's order, selecting again the sites given by guid.
    ''' </summary>
    Private Sub FillList(ByVal iSelected As List(Of WebSite))
        ' BeginUpdate and EndUpdate keep the list from redrawing while every item is removed and
        ' built again.
        lvSites.BeginUpdate()
        lvSites.Items.Clear()
        For Each lWebSite As WebSite In My.Application.WebSiteCollection
            ' Each item is built from the guid alone, which is why reselection below looks items
            ' up by guid.
            lvSites.Items.Add(New WebSiteListViewItem(lWebSite.Guid))
        Next
        For Each lWebSite As WebSite In iSelected
            ' After an edit, iSelected still holds the replaced object, but its guid finds the new
            ' item. A deleted site finds no item and is skipped.
            Dim lItem As WebSiteListViewItem = lvSites.ItemByGuid(lWebSite.Guid)
            If lItem IsNot Nothing Then lItem.Selected = True
        Next
        lvSites.EndUpdate()
    End Sub

    Private Function SelectedWebSites() As List(Of WebSite)
        Dim lWebSites As New List(Of WebSite)
        For Each lItem As WebSiteListViewItem In lvSites.SelectedItems
            lWebSites.Add(lItem.WebSite)
        Next
        Return lWebSites
    End Function

    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        ' Cancelling the dialog leaves the collection untouched. The dialog starts on a port that
        ' PortHelper.RandomPortAvailable gives.
        Using lForm As New frmWebSiteProperties(New WebSiteData(PortHelper.RandomPortAvailable))
            If lForm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return
            Dim lWebSite As WebSite = lForm.WebSiteData.CreateWebSite
            ' The site goes into the collection before it is enabled. The paste test expects a
            ' start on a busy port to leave a replacement with the same guid in the collection,
            ' and that needs the site to be there already.
            My.Application.WebSiteCollection.Add(lWebSite)
            lWebSite.Enabled = True
            FillList(New List(Of WebSite)(New WebSite() {lWebSite}))
        End Using
    End Sub

    Private Sub mnuProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProperties.Click, lvSites.DoubleClick
        Dim lSelected As List(Of WebSite) = SelectedWebSites()
        If lSelected.Count = 0 Then Return
        ' Only the first selected site is edited, even when several are selected.
        Dim lOld As WebSite = lSelected(0)
        Using lForm As New frmWebSiteProperties(lOld.GetWebSiteData)
            If lForm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return
            Dim lEnabled As Boolean = lOld.Enabled
            ' The old site is stopped first, so that a copy that keeps the same port does not find
            ' that port still taken.
            If lEnabled Then lOld.Enabled = False
            Dim lWebSite As WebSite = lForm.WebSiteData.CreateWebSite
            ' Putting the new site at the old one's index keeps its place in the list order.
            My.Application.WebSiteCollection(My.Application.WebSiteCollection.IndexOf(lOld)) = lWebSite
            If lEnabled Then lWebSite.Enabled = True
            FillList(lSelected)
        End Using
    End Sub

    Private Sub mnuStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStart.Click
        SetEnabled(True)
    End Sub

    Private Sub mnuStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStop.Click
        SetEnabled(False)
    End Sub

    Private Sub SetEnabled(ByVal iEnabled As Boolean)
        Dim lSelected As List(Of WebSite) = SelectedWebSites()
        For Each lWebSite As WebSite In lSelected
            lWebSite.Enabled = iEnabled
        Next
        FillList(lSelected)
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        For Each lWebSite As WebSite In SelectedWebSites()
            ' The site is stopped before it is removed, so no server keeps listening for a site
            ' that is no longer listed.
            If lWebSite.Enabled Then lWebSite.Enabled = False
            My.Application.WebSiteCollection.Remove(lWebSite)
        Next
        FillList(New List(Of WebSite))
    End Sub

    Private Sub mnuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy.Click
        Dim lData As New WebSiteDataCollection
        For Each lWebSite As WebSite In SelectedWebSites()
            lData.Add(lWebSite.GetWebSiteData)
        Next
        ' The clipboard holds WebSiteData values rather than the live sites, so Paste builds new,
        ' stopped sites from them.
        Clipboard.SetData(WebSite.DataFormat.Name, lData)
    End Sub

    Private Sub mnuCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCut.Click
        ' Copy does not change the selection, so Delete then removes exactly the sites that were
        ' copied.
        mnuCopy.PerformClick()
        mnuDelete.PerformClick()
    End Sub

    ''' <summary>
    ''' Pasted sites join stopped; a guid the collection already holds is replaced by a new one.
    ''' </summary>
    Private Sub mnuPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaste.Click
        If Not Clipboard.ContainsData(WebSite.DataFormat.Name) Then Return
        Dim lPasted As New List(Of WebSite)
        For Each lData As WebSiteData In DirectCast(Clipboard.GetData(WebSite.DataFormat.Name), WebSiteDataCollection)
            ' Only a guid that is already in use is replaced. Pasting after a Cut therefore keeps
            ' the original guid.
            If My.Application.WebSiteCollection.ItemByGuid(lData.Guid) IsNot Nothing Then
                lData.Guid = System.Guid.NewGuid.ToString.ToLower
            End If
            lPasted.Add(lData.CreateWebSite)
        Next
        My.Application.WebSiteCollection.AddRange(lPasted)
        FillList(lPasted)
    End Sub

    Private Sub mnuSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectAll.Click
        For Each lItem As ListViewItem In lvSites.Items
            lItem.Selected = True
        Next
    End Sub

    Private Sub mnuBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBrowse.Click
        For Each lWebSite As WebSite In SelectedWebSites()
            Dim lUrl As String = String.Format("http://localhost:{0}{1}", lWebSite.Port, lWebSite.VirtualPath)
            ' Mono's shell execute fails for a URL, so there the desktop's opener is called by name.
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                Process.Start("xdg-open", lUrl)
            Else
                Process.Start(lUrl)
            End If
        Next
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        MessageBox.Show(String.Format("{0} {1}", My.Application.Info.Title, My.Application.Info.Version), _
                        "About", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Close()
    End Sub

    ''' <summary>
    ''' Sorts the collection by the clicked column; a second click on the same column reverses it.
    ''' </summary>
    Private Sub lvSites_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvSites.ColumnClick
        ' A click on the current column flips the direction. A click on another column starts
        ' ascending, with True meaning ascending.
        If e.Column = lvSites.SortColumn Then
            lvSites.SortDirection = Not lvSites.SortDirection
        Else
            lvSites.SortColumn = e.Column
            lvSites.SortDirection = True
        End If
        ' The array is indexed by column number, so its order must match the columns: Name, Port,
        ' PhysicalPath, VirtualPath.
        Dim lComparers As IComparer(Of WebSite)() = {New WebSiteNameComparer, New WebSitePortComparer, _
                                                     New WebSitePhysicalPathComparer, New WebSiteVirtualPathComparer}
        My.Application.WebSiteCollection.Sort(lComparers(e.Column))
        ' A descending order is made by sorting ascending and then reversing the whole collection.
        If Not lvSites.SortDirection Then My.Application.WebSiteCollection.Reverse()
        ' The selection is read before FillList clears the items, so the same sites stay selected
        ' after the sort.
        FillList(SelectedWebSites)
    End Sub

End Class
