Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Client TCP verso un server (il server del modem per frmTel).
''' </summary>
Public Class Client
    Public Enum DestinationMode
        Host
    End Enum

    Private sockSlv As ClientSocket

    ''' <summary>
    ''' The mode argument is never read, so the connection always goes straight to host and port.
    ''' Connect blocks, and if it throws, sockSlv keeps its earlier value.
    ''' </summary>
    Public Sub Connect(ByVal host As String, ByVal port As Integer, ByVal mode As DestinationMode)
        Dim tcp As New TcpClient
        tcp.Connect(host, port)
        sockSlv = New ClientSocket(tcp, host)
    End Sub

    Public ReadOnly Property IsConnected() As Boolean
        Get
            ' This is false before the first Connect, because sockSlv stays Nothing until then.
            Return sockSlv IsNot Nothing AndAlso sockSlv.IsConnected
        End Get
    End Property

    Public ReadOnly Property Socket() As ClientSocket
        Get
            Return sockSlv
        End Get
    End Property

    Public Sub UnConnect()
        ' This does nothing if Connect never succeeded. The ClientSocket is kept after closing, so
        ' Socket still returns it.
        If sockSlv IsNot Nothing Then sockSlv.Close()
    End Sub
End Class

''' <summary>
''' Il socket connesso di un Client: scrive byte e legge testo.
''' </summary>
Public Class ClientSocket
    Private tcp As TcpClient
    Private hostSlv As String

    Friend Sub New(ByVal tcpCli As TcpClient, ByVal host As String)
        tcp = tcpCli
        hostSlv = host
    End Sub

    Public ReadOnly Property RemoteIP() As String
        Get
            ' The cast assumes the remote endpoint is an IPEndPoint, which holds only while the
            ' socket is connected.
            Return CType(tcp.Client.RemoteEndPoint, IPEndPoint).Address.ToString
        End Get
    End Property

    Public ReadOnly Property RemoteMachineName() As String
        Get
            Return hostSlv
        End Get
    End Property

    Public ReadOnly Property IsConnected() As Boolean
        Get
            Return tcp.Client IsNot Nothing AndAlso tcp.Connected
        End Get
    End Property

    Public Sub WriteBytes(ByVal buf() As Byte)
        tcp.GetStream.Write(buf, 0, buf.Length)
    End Sub

    ''' <summary>
    ''' Il testo arrivato finora; "" se non è arrivato nulla.
    ''' </summary>
    Public Function ReadString() As String
        ' This never blocks. It returns "" at once when no bytes are waiting, instead of waiting
        ' for data.
        If tcp.Available = 0 Then Return ""
        ' The buffer is sized to the bytes waiting now, so one call reads at most what has already
        ' arrived. For example, 12 waiting bytes give a 12-byte buffer.
        Dim buf(tcp.Available - 1) As Byte
        Dim n As Integer = tcp.GetStream.Read(buf, 0, buf.Length)
        Return Text.Encoding.UTF8.GetString(buf, 0, n)
    End Function

    Friend Sub Close()
        tcp.Close()
    End Sub
End Class
