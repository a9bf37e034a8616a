' Stand-in for Microsoft.VisualStudio.WebHost.Server of the ASP.NET development server
' (WebDev.WebHost.dll), which isn't to be had here. It serves static files only, through
' System.Net.HttpListener on 127.0.0.1: a file's bytes, a folder's default.htm or index.html,
' and 404 for anything else.
Namespace Microsoft.VisualStudio.WebHost

    Public Class Server

        Private ReadOnly _port As Integer
        Private ReadOnly _virtualPath As String
        Private ReadOnly _physicalPath As String
        Private _listener As HttpListener

        Public Sub New(ByVal port As Integer, ByVal virtualPath As String, ByVal physicalPath As String)
            _port = port
            _virtualPath = virtualPath
            _physicalPath = physicalPath
        End Sub

        Public ReadOnly Property Port() As Integer
            Get
                Return _port
            End Get
        End Property

        Public ReadOnly Property VirtualPath() As String
            Get
                Return _virtualPath
            End Get
        End Property

        Public ReadOnly Property PhysicalPath() As String
            Get
                Return _physicalPath
            End Get
        End Property

        ''' <summary>
        ''' Throws when the port can't be taken.
        ''' </summary>
        Public Sub Start()
            Dim lListener As New HttpListener
            lListener.Prefixes.Add(String.Format("http://127.0.0.1:{0}{1}/", _port, _virtualPath.TrimEnd("/"c)))
            lListener.Start()
            _listener = lListener
            Dim lThread As New Threading.Thread(Sub() Listen(lListener))
            lThread.IsBackground = True
            lThread.Start()
        End Sub

        Public Sub [Stop]()
            If _listener Is Nothing Then Return
            _listener.Close()
            _listener = Nothing
        End Sub

        Private Sub Listen(ByVal iListener As HttpListener)
            Try
                Do
                    ' Requests are answered one at a time on this one thread, so a slow client
                    ' holds up the rest, unlike the development server, which handles each
                    ' accepted connection on its own pool thread.
                    Respond(iListener.GetContext())
                Loop
            Catch ex As Exception
                ' Stop closed the listener.
            End Try
        End Sub

        Private Sub Respond(ByVal iContext As HttpListenerContext)
            Dim lRelative As String = Uri.UnescapeDataString(iContext.Request.Url.AbsolutePath)
            lRelative = lRelative.Substring(Math.Min(lRelative.Length, _virtualPath.TrimEnd("/"c).Length)).TrimStart("/"c)
            Dim lFile As String = Path.Combine(_physicalPath, lRelative)
            If Directory.Exists(lFile) Then
                For Each lDefault As String In New String() {"default.htm", "index.html"}
                    If File.Exists(Path.Combine(lFile, lDefault)) Then lFile = Path.Combine(lFile, lDefault) : Exit For
                Next
            End If
            Try
                If File.Exists(lFile) Then
                    Dim lBytes As Byte() = File.ReadAllBytes(lFile)
                    iContext.Response.OutputStream.Write(lBytes, 0, lBytes.Length)
                Else
                    iContext.Response.StatusCode = 404
                End If
                iContext.Response.Close()
            Catch ex As Exception
                ' The client went away.
            End Try
        End Sub

    End Class

End Namespace
