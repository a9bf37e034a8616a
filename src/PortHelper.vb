Imports System.Net.Sockets
Imports System.Net

Public Class PortHelper
    ''' <summary>
    ''' Picks ports 1001 to 1998 at random, because Next excludes its upper bound. It loops until
    ''' one binds, so it never returns if none can, including when the address list is empty.
    ''' </summary>
    Public Shared Function RandomPortAvailable() As Integer
        Dim lSuccess As Boolean = False
        Dim lPort As Integer = 0
        Dim lserver As TcpListener = Nothing
        Dim lRnd As New Random(Now.Millisecond)
        While Not lSuccess
            lPort = lRnd.Next(1001, 1999)
            ' See if the server can bind a port to it. 
            Dim host As IPHostEntry = Dns.GetHostEntry(Environment.MachineName)
            Dim ipAddresses() As IPAddress = host.AddressList

            ' If can't bind the socket a exception it thrown
            Try
                ' Only the first address of the machine's host entry is tested.
                lserver = New TcpListener(ipAddresses(0), lPort)
                lserver.Start()
                lSuccess = True
                ' The port is released right away, so another process may take it before use.
                lserver.Stop()
            Catch ex As Exception
                lSuccess = False
            End Try
        End While
        Return lPort
    End Function

    Public Shared Function IsPortAvailable(ByVal iPort As Integer) As Boolean
        Dim lserver As TcpListener = Nothing
        ' See if the server can bind a port to it. 
        Dim host As IPHostEntry = Dns.GetHostEntry(Environment.MachineName)
        Dim ipAddresses() As IPAddress = host.AddressList

        ' If can't bind the socket a exception it thrown
        Try
            ' Any failure, including an empty address list, counts as unavailable.
            lserver = New TcpListener(ipAddresses(0), iPort)
            lserver.Start()
            lserver.Stop()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
