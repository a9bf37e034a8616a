<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts and ends with an empty site list. The helpers make folders and sites, fetch
''' pages and answer the dialogs that the code opens, so that no test waits for a click.
''' </summary>
Public MustInherit Class SiteTest
    Implements IDisposable

    Protected ReadOnly Sites As WebSiteCollection = My.Application.WebSiteCollection

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        For Each lWebSite As WebSite In Sites
            lWebSite.Stop()
        Next
        Sites.Clear()
    End Sub

    ''' <summary>
    ''' A new lowercase folder holding default.htm, which reads "home".
    ''' </summary>
    Protected Shared Function NewFolder() As String
        Dim lFolder As String = Path.Combine(Path.GetTempPath, "tws" & Guid.NewGuid.ToString("n"))
        Directory.CreateDirectory(lFolder)
        File.WriteAllText(Path.Combine(lFolder, "default.htm"), "home")
        Return lFolder
    End Function

    Protected Function AddSite(ByVal iEnabled As Boolean, Optional ByVal iName As String = "site", Optional ByVal iVirtualPath As String = "/") As WebSite
        Dim lWebSite As New WebSite(iEnabled, iName, PortHelper.RandomPortAvailable, iVirtualPath, NewFolder())
        Sites.Add(lWebSite)
        Return lWebSite
    End Function

    ''' <summary>
    ''' The page's text, the status code of an HTTP error, or Nothing when nothing listens.
    ''' </summary>
    Protected Shared Function Fetch(ByVal iPort As Integer, ByVal iPath As String) As String
        Try
            Return New Net.WebClient With {.Proxy = Nothing}.DownloadString(String.Format("http://127.0.0.1:{0}{1}", iPort, iPath))
        Catch ex As Net.WebException When ex.Response IsNot Nothing
            Return CInt(DirectCast(ex.Response, Net.HttpWebResponse).StatusCode).ToString
        Catch ex As Net.WebException
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs iAction and hands each dialog that it opens, a form or a message box, to iOnDialog,
    ''' which must close it.
    ''' </summary>
    Protected Shared Sub WithDialogs(ByVal iAction As Action, ByVal iOnDialog As Action(Of Form))
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    For Each lForm As Form In Application.OpenForms
                                        If lForm.Modal Then iOnDialog(lForm) : Return
                                    Next
                                End Sub
        lTimer.Start()
        Try
            iAction()
        Finally
            lTimer.Dispose()
        End Try
    End Sub

End Class
