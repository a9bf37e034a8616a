Imports System.Reflection

''' <summary>
''' Each command of the main form, shown as the program shows it, on the selected sites.
''' </summary>
Public Class frmMainTests
    Inherits SiteTest

    ''' <summary>
    ''' xUnit builds a new test object for each test, so each test gets its own form.
    ''' </summary>
    Private ReadOnly _form As New frmMain

    Public Overrides Sub Dispose()
        ' The form is disposed before the base class stops and clears the sites.
        _form.Dispose()
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Show raises Load, which fills the list from Sites, so sites must be added before Open. The
    ''' indices are list positions.
    ''' </summary>
    Private Sub Open(ByVal ParamArray iSelected As Integer())
        _form.Show()
        For Each lIndex As Integer In iSelected
            _form.lvSites.Items(lIndex).Selected = True
        Next
    End Sub

    Private Function Item(ByVal iIndex As Integer) As ListViewItem
        Return _form.lvSites.Items(iIndex)
    End Function

    Private Sub Raise(ByVal iMethod As String, ByVal iArgs As EventArgs)
        ' The protected ListView On methods are called through reflection to raise DoubleClick and
        ' ColumnClick, which the form's handlers listen to.
        GetType(ListView).GetMethod(iMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(_form.lvSites, {iArgs})
    End Sub

    <Fact>
    Public Sub NewShowsTheDefaultsAndAddsARunningSiteOnOkOnly()
        Open()
        ' The first dialog is cancelled, so nothing may be added.
        WithDialogs(AddressOf _form.mnuNew.PerformClick, Sub(f) DirectCast(f, frmWebSiteProperties).btnCancel.PerformClick())
        Assert.Empty(Sites)
        Dim lFolder As String = NewFolder()
        Dim lData As WebSiteData = Nothing
        Dim lDefaults As String = Nothing
        ' The second dialog records its default values, points the site at a fresh folder and
        ' confirms with OK.
        WithDialogs(AddressOf _form.mnuNew.PerformClick, Sub(f)
                                                             Dim lDialog As frmWebSiteProperties = f
                                                             lData = lDialog.WebSiteData
                                                             lDefaults = String.Join("|", lData.Name, lData.PhysicalPath, lData.VirtualPath)
                                                             lData.PhysicalPath = lFolder
                                                             lDialog.btnOK.PerformClick()
                                                         End Sub)
        ' The default name follows the port, the folder is the root of the startup path, and the
        ' virtual path is "/".
        Assert.Equal(String.Join("|", "WebSite on Port:" & lData.Port, Path.GetPathRoot(Application.StartupPath), "/"), lDefaults)
        Assert.Equal(lData.Guid, Sites.Single.Guid)
        Assert.Equal("home", Fetch(Sites.Single.Port, "/"))
        Assert.Equal("WebSite on Port:" & lData.Port, Item(0).Text)
    End Sub

    <Fact>
    Public Sub PropertiesPutsTheEditedSiteInPlaceOnOkOnly()
        Dim lWebSite As WebSite = AddSite(True)
        AddSite(False)
        Open(0)
        ' A double click on the list opens the same properties dialog as the menu command.
        WithDialogs(Sub() Raise("OnDoubleClick", EventArgs.Empty), Sub(f)
                                                                       Dim lDialog As frmWebSiteProperties = f
                                                                       lDialog.WebSiteData.Name = "cancelled"
                                                                       lDialog.btnCancel.PerformClick()
                                                                   End Sub)
        ' After Cancel, the very same object must still be first.
        Assert.Same(lWebSite, Sites(0))
        Assert.Equal("site", Item(0).Text)
        WithDialogs(AddressOf _form.mnuProperties.PerformClick, Sub(f)
                                                                    Dim lDialog As frmWebSiteProperties = f
                                                                    lDialog.WebSiteData.Name = "edited"
                                                                    lDialog.WebSiteData.VirtualPath = "x"
                                                                    lDialog.btnOK.PerformClick()
                                                                End Sub)
        ' After OK, index 0 holds a new object with the old guid, and it runs again because the
        ' old site was running.
        Dim lEdited As WebSite = Sites(0)
        Assert.Equal(lWebSite.Guid, lEdited.Guid)
        Assert.Equal("edited", Item(0).Text)
        Assert.True(lEdited.Enabled)
        ' The "x" typed in the dialog becomes "/x". The site root then no longer answers with
        ' "home", whether it gives 404 or nothing.
        Assert.Equal("home", Fetch(lEdited.Port, "/x/"))
        Assert.NotEqual("home", Fetch(lEdited.Port, "/"))
    End Sub

    <Fact>
    Public Sub StartAndStopServeOrRefuseAndShowTheState()
        Dim lWebSite As WebSite = AddSite(False)
        Open(0)
        ' The commands act on the site selected by Open(0).
        _form.mnuStart.PerformClick()
        Assert.Equal("home", Fetch(lWebSite.Port, "/"))
        Assert.Equal(0, Item(0).ImageIndex)
        Assert.True(Item(0).Font.Bold)
        _form.mnuStop.PerformClick()
        Assert.Null(Fetch(lWebSite.Port, "/"))
        Assert.Equal(1, Item(0).ImageIndex)
        Assert.Equal(Color.Gray, Item(0).ForeColor)
    End Sub

    <Fact>
    Public Sub DeleteStopsAndRemovesTheSelectedSites()
        Dim lWebSite As WebSite = AddSite(True)
        AddSite(False, "kept")
        Open(0)
        ' Only the selected first site is removed, and the list is rebuilt without it.
        _form.mnuDelete.PerformClick()
        Assert.Equal("kept", Sites.Single.Name)
        Assert.Equal("kept", Item(0).Text)
        Assert.Null(Fetch(lWebSite.Port, "/"))
    End Sub

    <Fact>
    Public Sub PastedCopyOfARunningSiteGetsANewGuidAndStartsOnAnotherPort()
        Dim lWebSite As WebSite = AddSite(True)
        Open(0)
        _form.mnuCopy.PerformClick()
        _form.mnuPaste.PerformClick()
        ' Paste appends, so the copy comes after the original.
        Dim lCopy As WebSite = Sites(1)
        Assert.NotEqual(lWebSite.Guid, lCopy.Guid)
        ' The copy keeps the original's port even though the original still runs there, because it
        ' joins stopped.
        Assert.Equal(lWebSite.Port, lCopy.Port)
        Assert.Equal(1, Item(1).ImageIndex)
        ' FillList left the pasted site selected, so Start acts on it alone. Its port is busy, so
        ' the site is looked up again by guid to find its replacement on another port.
        _form.mnuStart.PerformClick()
        Dim lMoved As WebSite = Sites.ItemByGuid(lCopy.Guid)
        Assert.NotEqual(lWebSite.Port, lMoved.Port)
        Assert.Equal("home", Fetch(lMoved.Port, "/"))
    End Sub

    <Fact>
    Public Sub CutRemovesTheSiteAndPasteBringsItBackStopped()
        Dim lWebSite As WebSite = AddSite(True)
        Open(0)
        ' Cut is Copy followed by Delete, so the running site is also stopped.
        _form.mnuCut.PerformClick()
        Assert.Empty(Sites)
        Assert.Null(Fetch(lWebSite.Port, "/"))
        _form.mnuPaste.PerformClick()
        ' The original guid is gone from the collection, so the pasted site keeps it.
        Assert.Equal(lWebSite.Guid, Sites.Single.Guid)
        Assert.False(Sites.Single.Enabled)
    End Sub

    <Fact>
    Public Sub SelectAllSelectsEverySite()
        AddSite(False)
        AddSite(False)
        Open()
        _form.mnuSelectAll.PerformClick()
        Assert.Equal(2, _form.lvSites.SelectedItems.Count)
    End Sub

    <Fact>
    Public Sub ColumnClickSortsAndASecondClickReverses()
        For Each lName As String In {"b", "c", "a"}
            AddSite(False, lName)
        Next
        ' This is the expected Port column after an ascending sort, compared as the text that the
        ' list shows.
        Dim lPorts As String() = Sites.Select(Function(s) s.Port.ToString).OrderBy(Function(p) p).ToArray
        Open()
        ' The list starts as sorted by name, so a first click on Name reverses it.
        Raise("OnColumnClick", New ColumnClickEventArgs(0))
        Assert.Equal({"c", "b", "a"}, Sites.Select(Function(s) s.Name))
        ' A new column starts ascending.
        Raise("OnColumnClick", New ColumnClickEventArgs(1))
        Assert.Equal(lPorts, _form.lvSites.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
        ' A second click on the same column reverses the order.
        Raise("OnColumnClick", New ColumnClickEventArgs(1))
        Assert.Equal(lPorts.Reverse, _form.lvSites.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
    End Sub

    <Fact>
    Public Sub BrowseOpensTheSiteAddress()
        Dim lWebSite As WebSite = AddSite(False, "site", "/v")
        ' A stand-in for the desktop's opener, which writes down the address that it is given.
        Dim lBin As String = NewFolder()
        ' The fake opener writes its first argument to the file "opened". Prepending its folder to
        ' PATH makes the form's call to xdg-open on Unix run this script.
        File.WriteAllText(Path.Combine(lBin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & lBin & "/opened""" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(lBin, "xdg-open")).WaitForExit()
        Dim lPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", lBin & ":" & lPath)
        Try
            Open(0)
            _form.mnuBrowse.PerformClick()
            Dim lOpened As String = Path.Combine(lBin, "opened")
            ' Process.Start does not wait for the script, so the file is polled up to 50 times,
            ' 100 ms apart, about 5 seconds in all.
            For lTry As Integer = 1 To 50
                If File.Exists(lOpened) AndAlso File.ReadAllText(lOpened).Length > 0 Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal(String.Format("http://localhost:{0}/v", lWebSite.Port), File.ReadAllText(lOpened).Trim)
        Finally
            ' PATH is restored even when the assertion fails, so later tests see the normal PATH.
            Environment.SetEnvironmentVariable("PATH", lPath)
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsAMessageBox()
        Open()
        Dim lCaption As String = Nothing
        ' The message box shows up among the open modal forms, so its caption can be read and the
        ' box closed.
        WithDialogs(AddressOf _form.mnuAbout.PerformClick, Sub(f)
                                                               lCaption = f.Text
                                                               f.Close()
                                                           End Sub)
        Assert.Equal("About", lCaption)
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        Open()
        _form.mnuExit.PerformClick()
        ' Closing a form that was shown without being modal disposes it.
        Assert.True(_form.IsDisposed)
    End Sub

End Class
