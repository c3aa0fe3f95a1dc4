' Stand-in for the modem server that frmTel dials through (a device on the network, TCP): listens on a port of this machine, reads the serialised dial command (the field Numero of CmdAT), keeps the number and answers "Chiamata in corso"; dials nothing.
Imports System.Net
Imports System.Net.Sockets
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary

Namespace ModemServer

    Public Class ServerModem
        Private ReadOnly ascolto As TcpListener
        ''' <summary>I numeri composti, nell'ordine in cui sono arrivati.</summary>
        Public ReadOnly Numeri As New List(Of String)

        ''' <summary>Si mette in ascolto su 127.0.0.1; con porta 0 il sistema ne sceglie una libera (vedi Porta).</summary>
        Public Sub New(Optional ByVal porta As Integer = 0)
            ascolto = New TcpListener(IPAddress.Loopback, porta)
            ascolto.Start()
            Dim t As New Threading.Thread(AddressOf Servi) With {.IsBackground = True}
            t.Start()
        End Sub

        Public ReadOnly Property Porta() As Integer
            Get
                Return CType(ascolto.LocalEndpoint, IPEndPoint).Port
            End Get
        End Property

        Public Sub Ferma()
            ascolto.Stop()
        End Sub

        ''' <summary>Un chiamante alla volta: legge il comando, risponde, aspetta che il chiamante chiuda.</summary>
        Private Sub Servi()
            Do
                Dim cli As TcpClient
                Try
                    cli = ascolto.AcceptTcpClient()
                Catch ex As SocketException
                    Return
                End Try
                Try
                    Using cli
                        Dim fmt As New BinaryFormatter With {.Binder = New Legatore}
                        Dim cmd As Comando = CType(fmt.Deserialize(cli.GetStream()), Comando)
                        SyncLock Numeri
                            Numeri.Add(cmd.Numero)
                        End SyncLock
                        Dim risposta() As Byte = Text.Encoding.UTF8.GetBytes("Chiamata in corso")
                        cli.GetStream().Write(risposta, 0, risposta.Length)
                        Dim buf(255) As Byte
                        Do While cli.GetStream().Read(buf, 0, buf.Length) > 0
                        Loop
                    End Using
                Catch ex As Exception
                End Try
            Loop
        End Sub

        ''' <summary>Il comando di chiamata come arriva: di CmdAT serve solo il numero.</summary>
        <Serializable()> Private Class Comando
            Public Numero As String
        End Class

        ''' <summary>Legge qualunque classe dello stream come Comando, campo per nome.</summary>
        Private Class Legatore
            Inherits SerializationBinder
            Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
                Return GetType(Comando)
            End Function
        End Class
    End Class

End Namespace
