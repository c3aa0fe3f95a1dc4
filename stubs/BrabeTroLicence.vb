' Stand-in for the maker's licence module of the program, which can't be had: it keeps the registration check in force. It reads the MAC address and makes the activation code shown to the user, but it has no key algorithm, so Key_MakeNumReg yields no key and every key typed in is refused.
Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography
Imports System.Text

Namespace BrabeTro

    Public Module Licenza

        ''' <summary>True once the program is registered; starts False.</summary>
        Public SwFull As Boolean = False

        ''' <summary>MAC address of the first interface that is up, not loopback and has one (12 hex digits); "" when there is none.</summary>
        Public Function LeggiMacAdress() As String
            For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                If nic.OperationalStatus = OperationalStatus.Up AndAlso nic.NetworkInterfaceType <> NetworkInterfaceType.Loopback Then
                    Dim mac As String = nic.GetPhysicalAddress().ToString()
                    If mac <> "" Then Return mac
                End If
            Next
            Return ""
        End Function

        ''' <summary>Activation code to send to the vendor: a SHA-256 digest of MAC and PC name, as 4 groups of 4 hex digits.</summary>
        Public Function Key_MakeActCod(ByVal mac As String, ByVal pcName As String) As String
            Dim hash As Byte()
            Using sha As SHA256 = SHA256.Create()
                hash = sha.ComputeHash(Encoding.UTF8.GetBytes(If(mac, "").ToUpperInvariant() & "|" & If(pcName, "").ToUpperInvariant()))
            End Using
            Dim hex As String = BitConverter.ToString(hash, 0, 8).Replace("-", "")
            Return hex.Substring(0, 4) & "-" & hex.Substring(4, 4) & "-" & hex.Substring(8, 4) & "-" & hex.Substring(12, 4)
        End Function

        ''' <summary>
        ''' Stands for the vendor's key algorithm, which can't be had: it makes no key. It answers a
        ''' text longer than the 12 characters the four 3-character boxes can hold, so no input
        ''' (empty boxes included) ever matches it.
        ''' </summary>
        Public Function Key_MakeNumReg(ByVal codAtt As String, ByVal seed As String) As String
            Return "[nessuna chiave: registrazione non disponibile]"
        End Function

        ''' <summary>Stores the key it is given in the user's application-data folder (BrabeTro\registrazione.key).</summary>
        Public Sub SalvaKeyRegistrazione(ByVal key As String)
            Dim cartella As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "BrabeTro")
            Directory.CreateDirectory(cartella)
            File.WriteAllText(Path.Combine(cartella, "registrazione.key"), If(key, ""))
        End Sub
    End Module

End Namespace
