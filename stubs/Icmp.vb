' Stand-in for the ICMP echo helpers (icmp.dll IcmpCreateFile/IcmpSendEcho/IcmpCloseHandle and their structures): the echo is sent for real through System.Net.NetworkInformation.Ping.
Imports System.Net
Imports System.Net.NetworkInformation

Namespace RENVENIX

    Public Module IcmpHelpers

        Public Structure ICMP_OPTIONS
            Public Ttl As Byte
            Public Tos As Byte
            Public Flags As Byte
        End Structure

        ' Signed fields only: the caller takes its size with Len, which refuses unsigned ones.
        Public Structure ICMP_ECHO_REPLY
            Public Address As Integer
            Public Status As Integer
            Public RoundTripTime As Integer
            Public DataSize As Short
        End Structure

        Public pIPo As ICMP_OPTIONS
        Public pIPe As ICMP_ECHO_REPLY

        Private Const INADDR_NONE As UInt32 = &HFFFFFFFFUI

        ''' <summary>Dotted IPv4 text to the address as the echo takes it (bytes in network order); INADDR_NONE when it is not one.</summary>
        Public Function convertIPtoLOng(ByVal ip As String) As UInt32
            Dim ind As IPAddress = Nothing
            If Not IPAddress.TryParse(ip, ind) OrElse ind.AddressFamily <> Sockets.AddressFamily.InterNetwork Then Return INADDR_NONE
            Return BitConverter.ToUInt32(ind.GetAddressBytes(), 0)
        End Function

        ''' <summary>A handle for IcmpSendEcho; the Ping class needs none, so any non-zero value.</summary>
        Public Function IcmpCreateFile() As Integer
            Return 1
        End Function

        ''' <summary>
        ''' Sends one echo to destinationAddress with the options' Ttl and requestSize bytes of
        ''' requestData; fills replyBuffer and returns the number of replies (1 or 0).
        ''' </summary>
        Public Function IcmpSendEcho(ByVal icmpHandle As Integer, ByVal destinationAddress As UInt32, ByVal requestData As String, ByVal requestSize As Integer, ByRef requestOptions As ICMP_OPTIONS, ByRef replyBuffer As ICMP_ECHO_REPLY, ByVal replySize As Integer, ByVal timeout As Integer) As Integer
            replyBuffer = New ICMP_ECHO_REPLY()
            If destinationAddress = INADDR_NONE Then Return 0
            Dim dest As New IPAddress(BitConverter.GetBytes(destinationAddress))
            Dim dati(Math.Max(0, requestSize) - 1) As Byte
            Dim testo As String = If(requestData, "")
            For i As Integer = 0 To Math.Min(dati.Length, testo.Length) - 1
                dati(i) = CByte(AscW(testo(i)) And &HFF)
            Next
            Dim opz As New PingOptions(If(requestOptions.Ttl > 0, CInt(requestOptions.Ttl), 128), False)
            Try
                Using p As New Ping()
                    Dim r As PingReply = p.Send(dest, timeout, dati, opz)
                    replyBuffer.Status = CInt(r.Status)
                    If r.Status <> IPStatus.Success Then Return 0
                    replyBuffer.Address = BitConverter.ToInt32(BitConverter.GetBytes(destinationAddress), 0)
                    replyBuffer.RoundTripTime = CInt(r.RoundtripTime)
                    replyBuffer.DataSize = CShort(If(r.Buffer Is Nothing, 0, r.Buffer.Length))
                    Return 1
                End Using
            Catch ex As PingException
                Return 0
            End Try
        End Function

        ''' <summary>Releases a handle of IcmpCreateFile; Ping holds none, so there is nothing to free.</summary>
        Public Function IcmpCloseHandle(ByVal icmpHandle As Integer) As Integer
            Return 1
        End Function
    End Module

End Namespace
