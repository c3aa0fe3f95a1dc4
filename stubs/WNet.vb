' Stand-in for the Windows network-share API wrapper (mpr.dll WNetAddConnection2/WNetCancelConnection2): there is no share mapping here, so it answers as the API does for a share that is reachable as a local folder.
Imports System.IO

Namespace RENVENIX

    Public Class WNet

        Public Const NO_ERROR As Integer = 0
        Public Const ERROR_BAD_NET_NAME As Integer = 67

        Public Structure NETRESOURCE
            Public dwScope As Integer
            Public dwType As Integer
            Public dwDisplayType As Integer
            Public dwUsage As Integer
            Public lpLocalName As String
            Public lpRemoteName As String
            Public lpComment As String
            Public lpProvider As String
        End Structure

        ''' <summary>
        ''' NO_ERROR when lpRemoteName (backslashes read as path separators) is a directory on this
        ''' machine, else ERROR_BAD_NET_NAME. Password, user and flags are not used.
        ''' </summary>
        Public Shared Function WNetAddConnection2(ByRef lpNetResource As NETRESOURCE, ByVal lpPassword As String, ByVal lpUserName As String, ByVal dwFlags As Integer) As Integer
            Dim nome As String = If(lpNetResource.lpRemoteName, "").Replace("\"c, Path.DirectorySeparatorChar)
            If nome <> "" AndAlso Directory.Exists(nome) Then Return NO_ERROR
            Return ERROR_BAD_NET_NAME
        End Function

        ''' <summary>Nothing was mapped, so there is nothing to release: NO_ERROR.</summary>
        Public Shared Function WNetCancelConnection2(ByVal lpName As String, ByVal dwFlags As Integer, ByVal fForce As Integer) As Integer
            Return NO_ERROR
        End Function
    End Class

End Namespace
