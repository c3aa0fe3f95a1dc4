''' <summary>
''' Comando di chiamata inviato, serializzato, al server del modem: il numero da comporre.
''' </summary>
<Serializable()> Public Class CmdAT
    Public Numero As String

    Public Sub New(ByVal msg As String)
        Numero = msg
    End Sub

    ''' <summary>Il comando AT di composizione del numero.</summary>
    Public ReadOnly Property Comando() As String
        Get
            Return "ATDT" & Numero
        End Get
    End Property
End Class
