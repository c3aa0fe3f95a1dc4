''' <summary>
''' Esempio della libreria: RENVENIXExample &lt;Nome&gt; ospita il controllo indicato su un form
''' semplice o chiama la finestra di dialogo indicata.
''' </summary>
Module Example
    Sub Main(ByVal args() As String)
        Application.EnableVisualStyles()
        Select Case If(args.Length > 0, args(0), "")
            ' Dialoghi e verifiche (D, U)
            Case "MsgBox"
                Dim dlg As New RENVENIX.RENVENIXDialog.Dialog
                dlg.RENVENIXMsgBox("Messaggio di prova della libreria.", False, RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_OnlyOk, True, _
                                   "RENVENIXExample", New RENVENIX.RENVENIXRisorse.ScegliRisorse().scegliIcona(RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Inf), False, Nothing)
            ' Campi (F)

            ' Dati e controlli sui dati (T, C)

            ' Componenti esterni (H)
            Case "RENVENIXScheduler"
                Ospita(New RENVENIX.BrasaRel.RENVENIXScheduler With {.Dock = DockStyle.Fill}, 800, 500)
            Case "RENVENIXGra"
                Ospita(New RENVENIX.BrasaRel.RENVENIXGra, 780, 620)
            Case "RENVENIXCrVie"
                Ospita(New RENVENIX.BrasaRel.RENVENIXCrVie With {.Dock = DockStyle.Fill}, 800, 500)
            Case "RenvenixFlashPlayer"
                Ospita(New RENVENIX.BrasaRel.RENVENIXFlashPlayer)
            Case "RenvenixGstWrl"
                Ospita(New RENVENIX.BrasaRel.RenvenixGstWrl With {.Dock = DockStyle.Fill}, 700, 640)

            Case Else
                Console.WriteLine("Uso: RENVENIXExample <Nome>   (i nomi sono nel README)")
        End Select
    End Sub

    ''' <summary>
    ''' Mostra il controllo su un form semplice.
    ''' </summary>
    Private Sub Ospita(ByVal ctl As Control, Optional ByVal larghezza As Integer = 500, Optional ByVal altezza As Integer = 400)
        Dim frm As New Form With {.Text = ctl.GetType.Name, .Width = larghezza, .Height = altezza}
        frm.Controls.Add(ctl)
        Application.Run(frm)
    End Sub
End Module
