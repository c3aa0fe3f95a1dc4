Option Strict Off
Option Explicit On 
''' <summary>
''' Empty control: its designer part creates only the components container and sets font scaling.
''' </summary>
Class RENVENIXSctFil

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

End Class
