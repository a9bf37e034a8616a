' Maps paths to and from a portable form in which the root of the application's own drive is
' written as [drive]:\, and tests whether a folder exists.
Imports System.IO

Public Class General

    Public Shared Function MakeAbsolute(ByVal iPath As String) As String
        If iPath.IndexOf("[drive]:\") < 0 Then Return iPath
        Return iPath.Replace("[drive]:\", New DriveInfo(Application.StartupPath).RootDirectory.FullName)
    End Function

    Public Shared Function MakeRelative(ByVal iPath As String) As String
        Dim pathRoot As String = New DriveInfo(iPath).RootDirectory.FullName
        Dim appRoot As String = New DriveInfo(System.Windows.Forms.Application.StartupPath).RootDirectory.FullName
        If pathRoot.CompareTo(appRoot) = 0 Then
            ' The whole path is lowercased before the swap, so C:\Sites\A becomes
            ' [drive]:\sites\a.
            Return iPath.ToLower.Replace(pathRoot.ToLower, "[drive]:\")
        End If
        Return iPath
    End Function

    Public Shared Function IsPathValid(ByVal ipath As String) As Boolean
        Dim lDirInfo As New IO.DirectoryInfo(ipath)
        Return lDirInfo.Exists
    End Function

End Class
