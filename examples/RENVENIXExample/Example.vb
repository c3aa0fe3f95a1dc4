''' <summary>
''' Esempio della libreria: RENVENIXExample &lt;Nome&gt; ospita il controllo indicato su un form
''' semplice o chiama la finestra di dialogo indicata.
''' </summary>
Module Example
    Sub Main(ByVal args() As String)
        Application.EnableVisualStyles()
        Select Case If(args.Length > 0, args(0), "")
            Case "MsgBox"
                Dim dlg As New RENVENIX.RENVENIXDialog.Dialog
                dlg.RENVENIXMsgBox("Messaggio di prova della libreria.", False, RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_OnlyOk, True, _
                                   "RENVENIXExample", New RENVENIX.RENVENIXRisorse.ScegliRisorse().scegliIcona(RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Inf), False, Nothing)
            Case Else
                Console.WriteLine("Uso: RENVENIXExample <Nome>   (nomi: MsgBox)")
        End Select
    End Sub
End Module
