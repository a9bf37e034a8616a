Imports Microsoft.VisualStudio.WebHost

Public Class WebSite
    Inherits Server
    Implements IDisposable

    Private _enabled As Boolean = False

    Private _name As String
    Private _guid As String = System.Guid.NewGuid.ToString.ToLower

    Public Property Guid() As String
        Get
            Return _guid
        End Get
        Set(ByVal value As String)
            _guid = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    Public Property Enabled() As Boolean
        Get
            Return _enabled
        End Get

        Set(ByVal Value As Boolean)
            ' An invalid folder blocks every change, disabling included, and the state stays as it
            ' was.
            If Not General.IsPathValid(PhysicalPath) Then
                MessageBox.Show("The physical path you specified is not vaild.", _
                                "Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            If _enabled Then
                ' _Enabled = True, i want it to be False
                If Not Value Then
                    ' If Stop fails, the error is shown and the site stays marked enabled.
                    Try
                        Me.Stop()
                    Catch lEx As Exception
                        MessageBox.Show(lEx.ToString)
                        Return
                    End Try
                End If
            Else
                ' _Enabled = False, i want it to be true
                If Value = True Then TryStart()
            End If
            ' This is set even after TryStart has replaced this instance with another one.
            _enabled = Value
        End Set

    End Property

    Public Sub New(ByVal iGuid As String, ByVal iEnabled As Boolean, ByVal iName As String, ByVal iPort As Integer, ByVal iVirtualPath As String, ByVal iPhysicalPath As String)
        Me.New(False, iName, iPort, iVirtualPath, iPhysicalPath)
        ' Started only once the guid is set, so a copy made by TryStart keeps the stored guid.
        _guid = iGuid
        _enabled = iEnabled
        If General.IsPathValid(PhysicalPath) AndAlso _enabled Then TryStart()
    End Sub

    Public Sub New(ByVal iEnabled As Boolean, ByVal iName As String, ByVal iPort As Integer, ByVal iVirtualPath As String, ByVal iPhysicalPath As String)
        MyBase.New(iPort, iVirtualPath, iPhysicalPath)
        _name = iName
        ' Set before the path check, so an invalid folder leaves the site flagged enabled but not
        ' running.
        _enabled = iEnabled
        If Not General.IsPathValid(PhysicalPath) Then Return
        If _enabled Then TryStart()
    End Sub

    ''' <summary>
    ''' On failure this instance leaves the collection and is disposed. A copy on a random port is
    ''' created disabled and then enabled to start it, which may repeat this.
    ''' </summary>
    Private Sub TryStart()
        Try
            Start()
        Catch ex As Exception
            ' if the port is busy or access denied
            ' start the service on another random port
            Dim lWebSiteData As WebSiteData = GetWebSiteData()
            My.Application.WebSiteCollection.Remove(Me)
            lWebSiteData.Port = PortHelper.RandomPortAvailable
            Dim lws As WebSite = lWebSiteData.CreateWebSite
            My.Application.WebSiteCollection.Add(lws)
            lws.Enabled = True
            Dispose()
        End Try
    End Sub

    Public Function GetWebSiteData() As WebSiteData
        Return New WebSiteData(Me)
    End Function

    ''' <summary>
    ''' Data format registered under the type's full name.
    ''' </summary>
    Public Shared ReadOnly Property DataFormat() As DataFormats.Format
        Get
            Return DataFormats.GetFormat(GetType(WebSite).FullName)
        End Get
    End Property


#Region " IDisposable Support "

    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Only records the call; no resources are released here.
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region


End Class
