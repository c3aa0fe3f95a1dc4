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
            Case "TextBoxExt"
                ' Una casella per ogni Tipo, con il pulsante d'azione del tipo; l'ultima è numerica con tastiera a schermo.
                Dim frm As New Form With {.Text = "RENVENIXTextBoxExt", .Width = 720, .Height = 620, .AutoScroll = True}
                Dim y As Integer = 8
                For Each tipo As RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipObj In [Enum].GetValues(GetType(RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipObj))
                    Dim tb As New RENVENIX.BrasaRel.RENVENIXTextBoxExt With {.Name = tipo.ToString, .Left = 8, .Top = y, .Width = 680}
                    tb.Testolabel = tipo.ToString
                    tb.Filtro = "Immagini (*.png)|*.png|Tutti i file (*.*)|*.*"
                    tb.Firma = "Mario Rossi"
                    tb.ImmagineKeyEveExt = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Inf
                    tb.Tooltip = True
                    tb.Touch = (tipo = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipObj.TB_OnlyTouch)
                    tb.Tipo = tipo
                    AddHandler tb.keyExtNtb_Click, Sub(s, e) Console.WriteLine("keyExtNtb_Click")
                    frm.Controls.Add(tb)
                    y += 30
                Next
                Dim num As New RENVENIX.BrasaRel.RENVENIXTextBoxExt With {.Name = "Numerica", .Left = 8, .Top = y, .Width = 680}
                num.Testolabel = "Importo (Numerica)"
                num.Numerica = True
                num.Touch = True
                frm.Controls.Add(num)
                Application.Run(frm)
            Case "TexBoxRtf"
                Dim rtf As New RENVENIX.BrasaRel.RENVENIXTexBoxRtf With {.Dock = DockStyle.Fill}
                rtf.TestoFormattato = "{\rtf1\ansi Testo di prova della casella RTF.}"
                Ospita(rtf, 760, 300)
            Case "TexBoxHtm"
                Dim htm As New RENVENIX.BrasaRel.RENVENIXTexBoxHtm With {.Dock = DockStyle.Fill}
                htm.Testo = "<p>Testo di prova della casella <b>HTML</b>.</p>"
                Ospita(htm, 760, 300)
            Case "TextBoxSin"
                Dim sin As New RENVENIX.BrasaRel.RENVENIXTextBoxSin With {.Width = 664}
                sin.Testolabel = "Cliente"
                sin.Testo = "Mario Rossi"
                Ospita(sin, 700, 120)
            Case "PictureBox"
                ' L'archivio delle immagini è la cartella RENVENIXExample-img nella cartella temporanea.
                Dim pic As New RENVENIX.BrasaRel.RENVENIXPictureBox With {.Width = 664, .Height = 120}
                pic.Testolabel = "Immagine"
                pic.pthDir = IO.Path.Combine(IO.Path.GetTempPath, "RENVENIXExample-img")
                pic.Filtro = "Immagini (*.png;*.jpg;*.bmp)|*.png;*.jpg;*.bmp"
                Dim frm As New Form With {.Text = "RENVENIXPictureBox", .Width = 700, .Height = 220}
                Dim salva As New Button With {.Text = "Salva (CaricaImg)", .Top = 130, .Left = 8, .Width = 160}
                AddHandler salva.Click, Sub(s, e) Console.WriteLine("CaricaImg: " & pic.CaricaImg() & " " & pic.pthFilImg)
                frm.Controls.Add(pic)
                frm.Controls.Add(salva)
                Application.Run(frm)
            Case "ColDia"
                Dim col As New RENVENIX.BrasaRel.RENVENIXColDia
                col.TestoLab = "Colore"
                col.ColoreLab = Color.SteelBlue.ToArgb
                AddHandler col.ColoreChanged, Sub(s, e) Console.WriteLine("ColoreChanged: " & col.ColoreLab)
                Ospita(col, 300, 120)
            Case "Gb"
                Dim gb As New RENVENIX.BrasaRel.RENVENIXGb With {.Text = "Pagamento", .Width = 360, .Height = 100}
                gb.Lines = New String() {"Contanti", "Assegno", "Bonifico", "Carta", "Ricevuta bancaria"}
                AddHandler gb.SelectIndex_Changed, Sub(i) Console.WriteLine("SelectIndex_Changed: " & i)
                Ospita(gb, 400, 160)
            Case "DateTimePicker"
                Dim dtp As New RENVENIX.RENVENIXDateTimePicker With {.ShowCheckBox = True, .Checked = False}
                Dim frm As New Form With {.Text = "RENVENIXDateTimePicker", .Width = 300, .Height = 120}
                Dim leggi As New Button With {.Text = "DBValue", .Top = 40}
                AddHandler leggi.Click, Sub(s, e) Console.WriteLine("DBValue: " & If(Convert.IsDBNull(dtp.DBValue), "NULL", CStr(dtp.DBValue)))
                frm.Controls.Add(dtp)
                frm.Controls.Add(leggi)
                Application.Run(frm)
            Case "SctArc"
                ' Le date passano come testo nel formato della cultura corrente, come le legge CDate.
                Dim arc As New RENVENIX.BrasaRel.RENVENIXSctArc
                arc.Utente = "mrossi"
                arc.Stazione = "PC01"
                arc.datCre = New Date(2024, 2, 3).ToShortDateString
                arc.oraCre = "09:30"
                arc.DatMessaInLavoro = New Date(2024, 2, 5).ToShortDateString
                arc.oraMesLav = "10:00"
                arc.DatFineLavoro = New Date(2024, 2, 20).ToShortDateString
                arc.oraFinLav = "18:00"
                arc.pathArc = "\\SERVER\archivio\2024"
                Ospita(arc, arc.Width + 40, arc.Height + 60)
            Case "SctFil"
                Dim fil As New RENVENIX.BrasaRel.RENVENIXSctFil
                fil.PathFile = "C:\documenti\offerta.doc"
                fil.ProprietàFile = "offerta.doc*C:\documenti*" & New Date(2024, 3, 1).ToShortDateString & "*08:15*" & New Date(2024, 3, 4).ToShortDateString & "*17:40*" & _
                                    New Date(2024, 3, 5).ToShortDateString & "*09:05*24576*Lettura/Scrittura"
                Ospita(fil, fil.Width + 40, fil.Height + 60)
            Case "Button"
                Dim btn As New RENVENIX.RENVENIXButtons.RENVENIXButton With {.Text = "Salva", .Width = 120, .Height = 40, .Left = 20, .Top = 20}
                btn.Scheme = PinkieControls.ButtonXP.Schemes.Blue
                btn.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Sav
                btn.LarghezzaImg = 16
                btn.AltezzaImg = 16
                btn.Hint = "Salva il documento"
                btn.TooltipKey = "Salva"
                btn.TextColor = Color.DarkBlue
                btn.ImageAlign = ContentAlignment.MiddleLeft
                AddHandler btn.Click, Sub(s, e) Console.WriteLine("Click")
                Ospita(btn, 200, 140)
            Case "Mnu"
                Dim mnu As New RENVENIX.BrasaRel.RENVENIXMnu
                Dim file As New RENVENIX.BrasaRel.RENVENIXMnuIte With {.Text = "File"}
                file.Icona = SystemIcons.Application
                Dim icone() As Icon = {SystemIcons.Information, SystemIcons.Question, SystemIcons.Warning}
                For i As Integer = 0 To 2
                    Dim ite As New RENVENIX.BrasaRel.RENVENIXMnuIte With {.Text = {"Nuovo", "Apri", "Salva"}(i)}
                    ite.Icona = icone(i)
                    AddHandler ite.Click, Sub(s, e) Console.WriteLine("Click: " & CType(s, MenuItem).Text)
                    file.MenuItems.Add(ite)
                Next
                mnu.MenuItems.Add(file)
                mnu.ApplyTheme()
                Dim frm As New Form With {.Text = "RENVENIXMnu", .Width = 400, .Height = 200, .Menu = mnu}
                Application.Run(frm)

            ' Dati e controlli sui dati (T, C)

            ' Componenti esterni (H)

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
