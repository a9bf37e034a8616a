' Holds one website's settings as a serializable record that a property grid edits. A record is
' built either with defaults for a port or by copying a running WebSite, and CreateWebSite turns
' it back into a disabled WebSite with the same guid. The setters check each value and, instead of
' storing a bad one, show a warning and keep the previous value. The attributes give the grid its
' descriptions, categories and custom editors.
Imports System.ComponentModel
Imports System.IO
Imports System.Drawing.Design

<Serializable()> _
Public Class WebSiteData

    Public Sub New(ByVal iPort As Integer)
        _name = String.Format("WebSite on Port:{0}", iPort)
        _port = iPort
        ' The default folder is the root of the drive the application started from.
        _PhysicalPath = New DriveInfo(System.Windows.Forms.Application.StartupPath).RootDirectory.FullName
        _virtualPath = "/"
        _guid = System.Guid.NewGuid.ToString.ToLower
    End Sub

    ''' <summary>
    ''' The guid is copied too, so a WebSite built from this record can be found again with
    ''' ItemByGuid.
    ''' </summary>
    Public Sub New(ByVal iWebSite As WebSite)
        _name = iWebSite.Name
        _port = iWebSite.Port
        _PhysicalPath = iWebSite.PhysicalPath
        _virtualPath = iWebSite.VirtualPath
        _guid = iWebSite.Guid
    End Sub

    Public Function CreateWebSite() As WebSite
        ' Enabled is passed as False, so building the site does not start it; it starts only when
        ' its Enabled property is later set to True.
        Return New WebSite(_guid, False, _name, _port, _virtualPath, _PhysicalPath)
    End Function

    Private _name As String
    Private _port As Integer
    Private _PhysicalPath As String
    Private _virtualPath As String
    Private _guid As String

    <DescriptionAttribute("Specifies the website name, used for displaying in the list."), _
     CategoryAttribute("Website")> _
    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            If value.Length > 0 Then
                _name = value

                Return
            End If
            MessageBox.Show("Name should not be empty.", _
                            "Alert", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Warning, _
                            MessageBoxDefaultButton.Button1)
        End Set
    End Property

    ''' <summary>
    ''' The PortEditor button fills in a random free port from 1001 to 1998, and that value still
    ''' goes through this setter's check.
    ''' </summary>
    <DescriptionAttribute("Specifies the port, on which service will be available."), _
     CategoryAttribute("Service"), _
     EditorAttribute(GetType(PortEditor), GetType(UITypeEditor))> _
    Public Property Port() As Integer
        Get
            Return _port
        End Get
        Set(ByVal value As Integer)
            ' The port is bound briefly to test it; a busy port is refused and the old one kept.
            If PortHelper.IsPortAvailable(value) Then
                _port = value

                ' A name that still contains the default text follows the port, so "WebSite on
                ' Port:1500" becomes "WebSite on Port:1700" when the port is set to 1700; other
                ' names are left alone.
                If _name.IndexOf("WebSite on Port:") > -1 Then
                    Name = String.Format("WebSite on Port:{0}", _port)
                End If
            Else
                MessageBox.Show(String.Format("The port you specified, {0}, is busy by another process. try another.", value), _
               "Alert", _
               MessageBoxButtons.OK, _
               MessageBoxIcon.Warning, _
               MessageBoxDefaultButton.Button1)
            End If
        End Set
    End Property

    <DescriptionAttribute("Specifies the virtual directory, which be treated as your website root."), _
     CategoryAttribute("Service")> _
    Public Property VirtualPath() As String
        Get
            Return _virtualPath
        End Get
        Set(ByVal value As String)
            ' check length
            If value.Length > 0 Then
                ' check start with slash
                If Not value.StartsWith("/") Then
                    ' For example, "app" becomes "/app".
                    value = String.Format("/{0}", value)
                End If

                ' check for //; block recursion
                Do While value.IndexOf("//") > -1
                    ' One Replace pass turns "/a///b" into "/a//b", so the loop repeats until no
                    ' double slash remains, giving "/a/b".
                    value = value.Replace("//", "/")
                Loop

                ' at this point the virtual path should be of form: 
                ' "/", "/a..", "/a../.. "
                _virtualPath = value


            Else
                ' An empty value resets to the site root rather than storing an empty path.
                _virtualPath = "/"
            End If

        End Set
    End Property

    ''' <summary>
    ''' Browsing with the folder editor still passes the chosen path through the existence check
    ''' below.
    ''' </summary>
    <DescriptionAttribute("Specifies the folder, on which service will be available"), _
         CategoryAttribute("Website"), _
         EditorAttribute(GetType(Windows.Forms.Design.FolderNameEditor), GetType(UITypeEditor))> _
    Public Property PhysicalPath() As String
        Get
            Return _PhysicalPath
        End Get
        Set(ByVal value As String)
            If General.IsPathValid(value) Then
                _PhysicalPath = value
            Else
                MessageBox.Show(String.Format("The path you specified, ""{0}"", does not exist. browse for an available folder.", value), _
                                "Alert", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Warning, _
                                MessageBoxDefaultButton.Button1)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the grid, so the identity that links copies of a site cannot be edited there.
    ''' </summary>
    <Browsable(False)> _
    Public Property Guid() As String
        Get
            Return _guid
        End Get
        Set(ByVal value As String)
            _guid = value
        End Set
    End Property

End Class
