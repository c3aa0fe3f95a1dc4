''' <summary>
''' Esempio della libreria: RENVENIXExample &lt;Nome&gt; ospita il controllo indicato su un form
''' semplice o chiama la finestra di dialogo indicata.
''' </summary>
Module Example
    ''' <summary>
    ''' Picks one demo from the first argument and builds, shows or calls just that component. Cases
    ''' that end in Application.Run or ShowDialog block until the window closes, so any console
    ''' output placed after them appears only then.
    ''' </summary>
    Sub Main(ByVal args() As String)
        Application.EnableVisualStyles()
        ' With no arguments the selector is the empty string, which matches no Case and falls
        ' through to the usage line at the end.
        Select Case If(args.Length > 0, args(0), "")
            ' Dialoghi e verifiche (D, U)
            Case "MsgBox"
                ' MsgBox [stile]: lo stile è un nome di Dialog.StyPul (Msg_OnlyOk se manca); Msg_Critical offre la segnalazione per e-mail.
                Dim dlg As New RENVENIX.RENVENIXDialog.Dialog
                ' Enum.Parse takes the member name as typed and throws ArgumentException for a
                ' name StyPul lacks; its Object result becomes StyPul by implicit conversion. For
                ' example, "MsgBox Msg_Critical" parses to that member, and no second argument
                ' keeps Msg_OnlyOk.
                Dim stile As RENVENIX.RENVENIXDialog.Dialog.StyPul = If(args.Length > 1, [Enum].Parse(GetType(RENVENIX.RENVENIXDialog.Dialog.StyPul), args(1)), RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_OnlyOk)
                ' Only the Msg_OnlyOk style gets the Inf icon; every other style passes Nothing.
                ' The dialog's answer is printed through ToString.
                Console.WriteLine(dlg.RENVENIXMsgBox("Messaggio di prova della libreria." & vbCr & "Stile " & stile.ToString, True, stile, True, "RENVENIXExample", _
                                   If(stile = RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_OnlyOk, New RENVENIX.RENVENIXRisorse.ScegliRisorse().scegliIcona(RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Inf), Nothing), False, Nothing).ToString)
            Case "MsgBoxCustom"
                ' MsgBoxCustom [n]: da 1 a 3 pulsanti del chiamante (2 se manca); stampa il risultato di quello premuto.
                Dim pul As New List(Of RENVENIX.RENVENIXDialog.frmDia.sctButDia)
                ' Each entry is "text|result|icon". Take keeps at most that many entries, so a
                ' count above 3 still gives three buttons and zero or less gives none. A
                ' non-numeric count makes CInt throw before any button is built.
                For Each p In {"Primo|6|YesBlu", "Secondo|4|Ann", "Terzo|5|Rim"}.Take(If(args.Length > 1, CInt(args(1)), 2))
                    ' Each entry is split three times. For example, "Secondo|4|Ann" gives the
                    ' caption "Secondo", the result 4 and the TipoIco member parsed from "Ann"; an
                    ' icon name missing from TipoIco throws here.
                    pul.Add(New RENVENIX.RENVENIXDialog.frmDia.sctButDia With {.TestoButton = p.Split("|"c)(0), .DialogResult = CInt(p.Split("|"c)(1)), _
                            .IcoButton = [Enum].Parse(GetType(RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco), p.Split("|"c)(2)), .WidthButton = 90})
                Next
                ' 400 is passed along with the button array; the chosen result is printed through
                ' ToString.
                Console.WriteLine(New RENVENIX.RENVENIXDialog.Dialog().RENVENIXMsgBoxCustom("Scegliere un pulsante.", pul.ToArray, "RENVENIXExample", 400).ToString)
            Case "MsgBoxLoad"
                ' La finestra di avanzamento non modale, aperta sopra un form semplice e fatta avanzare fino al massimo, che la chiude.
                Dim frm As New Form With {.Text = "MsgBoxLoad"}
                ' The dialog opens from Shown, so the owner form already exists on screen when
                ' RENVENIXMsgBoxLoad attaches the progress window to it.
                AddHandler frm.Shown, Sub()
                                          Call New RENVENIX.RENVENIXDialog.Dialog().RENVENIXMsgBoxLoad(frm, "Caricamento dati...", 50, "Attendere")
                                          ' Reads the progress window back as the first form owned
                                          ' by frm. This relies on the call above having made it
                                          ' an owned form of frm; if frm owns nothing, the index
                                          ' throws.
                                          Dim box As RENVENIX.RENVENIXDialog.frmDia = frm.OwnedForms(0)
                                          ' A WinForms Timer ticks on the UI thread, so the
                                          ' increment below never races the dialog's own drawing.
                                          ' At 100 ms a tick, 50 steps take about five seconds.
                                          Dim tmr As New Timer With {.Interval = 100, .Enabled = True}
                                          ' Once the box is disposed the timer stops, so later
                                          ' ticks never touch a closed form. Until then each tick
                                          ' adds one to ValoreCorrentePb.
                                          AddHandler tmr.Tick, Sub() If box.IsDisposed Then tmr.Stop() Else box.ValoreCorrentePb += 1
                                      End Sub
                ' Blocks until the user closes frm; the timer lives only inside this message loop.
                Application.Run(frm)
            Case "DiaDat"
                Console.WriteLine(New RENVENIX.RENVENIXDialog.Dialog().RENVENIXDiaDat("Data di consegna :", "RENVENIXExample"))
            Case "DiaTb"
                ' Opens the text dialog with the touch-only field type and a colour name; the
                ' returned text is printed.
                Console.WriteLine(New RENVENIX.RENVENIXDialog.Dialog().RENVENIXDiaTb("Descrizione :", "RENVENIXExample", "testo iniziale", False, _
                                  RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipObj.TB_OnlyTouch, "Black"))
            Case "DiaCb"
                ' DiaCb [database]: la combo legge la tabella pg_database del server PostgreSQL di RENVENIX_PG_HOST, attraverso la chiave hardware.
                Dim dat As New RENVENIX.Glb.sctAccDat With {.DatPro = "PostgreSQL", .NomDb = If(args.Length > 1, args(1), "postgres")}
                ' If(variable, default) falls back only when the variable is unset (Nothing); a
                ' variable set to an empty string stays empty. With no variables and the argument
                ' "test", this gives Database=test with User and Password both postgres, and the
                ' local default host.
                dat.CnnStr = "Host=" & If(Environment.GetEnvironmentVariable("RENVENIX_PG_HOST"), "127.0.0.1") & ";Database=" & dat.NomDb & _
                             ";User=" & If(Environment.GetEnvironmentVariable("RENVENIX_PG_USER"), "postgres") & ";Password=" & If(Environment.GetEnvironmentVariable("RENVENIX_PG_PASSWORD"), "postgres")
                ' The list query reads the server's catalog, so the combo needs no application
                ' tables.
                Dim frmEle As New RENVENIX.Glb.sctFrmGstEdi With {.strSqlEle = "SELECT datname FROM pg_catalog.pg_database", .strNomTabReaEle = "pg_database"}
                ' "datname" is passed as both column arguments. A Nothing answer prints "(nessuna
                ' scelta)" in its place.
                Console.WriteLine(If(New RENVENIX.RENVENIXDialog.Dialog().RENVENIXDiaCb("Database :", "RENVENIXExample", "datname", "datname", New DataSet, frmEle, dat, _
                                  New RENVENIX.Glb.sctDirUte), "(nessuna scelta)"))
            Case "InsPwd"
                ' Utente "mario", password "rossi".
                Console.WriteLine(New RENVENIX.RENVENIXDialog.Dialog().RENVENIXInsPwd("mario", "rossi", "Black"))
            Case "CngPwd"
                ' Vecchia password "rossi".
                Console.WriteLine(If(New RENVENIX.RENVENIXDialog.Dialog().RENVENIXCngPwd("Cambio password", "rossi", "Black"), "(annullato)"))
            Case "Copy"
                ' Copy <sorgente> <destinazione>
                Console.WriteLine(New RENVENIX.RENVENIXDialog.Dialog().RENVENIXCopy(args(1), args(2), "Copia di " & IO.Path.GetFileName(args(1)), False))
            Case "Calc"
                Dim calc As New RENVENIX.RENVENIXDialog.RenvenixCalc
                ' The calculator's text is printed only when the dialog closes with OK; any other
                ' result prints nothing.
                If calc.ShowDialog() = DialogResult.OK Then Console.WriteLine(calc.testoTb)
            Case "EdiRtf"
                ' Starts the editor with a minimal RTF document containing one bold word; after OK
                ' the edited RTF is printed as raw markup.
                Dim rtf As New RENVENIX.RENVENIXDialog.frmEdiRtf With {.TestoRtf = "{\rtf1\ansi Testo {\b formattato}.\par}"}
                If rtf.ShowDialog() = DialogResult.OK Then Console.WriteLine(rtf.TestoRtf)
            Case "Reg"
                ' Reg [fine]: la finestra del periodo di valutazione; con "fine" il periodo è finito e il pulsante Prova non c'è.
                Dim reg As New RENVENIX.RENVENIXDialog.frmReg
                ' Only a second argument equal to "fine" ends the trial period; any other value,
                ' or none, keeps PeriodoValutazione True.
                If args.Length > 1 AndAlso args(1) = "fine" Then reg.PeriodoValutazione = False Else reg.PeriodoValutazione = True
                ' Prints the DialogResult name, so the button that closed the window can be seen.
                Console.WriteLine(reg.ShowDialog().ToString)
            Case "Tas"
                ' The preset text ends in a space, so keys typed on the on-screen keyboard follow
                ' it.
                Dim tas As New RENVENIX.frmRENVENIXTas With {.Testo = "Ciao "}
                If tas.ShowDialog() = DialogResult.OK Then Console.WriteLine(tas.Testo)
            Case "CalCod"
                Dim cal As New RENVENIX.frmCalCod
                ' The six fields are joined with single spaces; an empty field still leaves its
                ' separator, so positions stay stable.
                If cal.ShowDialog() = DialogResult.OK Then Console.WriteLine(String.Join(" ", cal.CodiceFiscale, cal.Cognome, cal.Nome, cal.Data, cal.Sesso, cal.CapNascita))
            Case "PthStz"
                Dim stz As New RENVENIX.frmPthStz
                If stz.ShowDialog() = DialogResult.OK Then Console.WriteLine(stz.selectedStz)
            Case "Fax"
                ' Fax [numero]: il fax inviato è una riga del file di uscita del servizio fax (RENVENIX_FAX_OUTBOX).
                Dim fax As New RENVENIX.frmFax With {.NumeroFax = If(args.Length > 1, args(1), "0212345678")}
                ' The dialog's result is ignored; the outbox path below is printed whichever way
                ' it closed.
                fax.ShowDialog()
                Console.WriteLine(FAXCOMEXLib.FaxDocument.OutboxPath())
            Case "Tel"
                ' Tel [numero]: compone il numero attraverso il server del modem sostitutivo, in ascolto su questa macchina (127.0.0.1).
                Dim modem As New ModemServer.ServerModem
                Dim tel As New RENVENIX.frmTel With {.NumeroTel = If(args.Length > 1, args(1), "0212345678")}
                ' Controls.Find searches child controls recursively by name and returns an empty
                ' array when nothing matches, in which case the index throws.
                CType(tel.Controls.Find("ntbSrv", True)(0), RENVENIX.BrasaRel.RENVENIXTextBoxExt).Testo = "127.0.0.1"
                ' The port number goes into the text box as a string.
                CType(tel.Controls.Find("ntbpor", True)(0), RENVENIX.BrasaRel.RENVENIXTextBoxExt).Testo = CStr(modem.Porta)
                ' Come in un programma: il form del programma resta aperto dopo frmTel, per la risposta del modem.
                Dim prg As New Form With {.Text = "Tel"}
                ' frmTel opens modally from prg's Shown handler, so prg's message loop is already
                ' running beneath it.
                AddHandler prg.Shown, Sub() tel.ShowDialog()
                ' Returns only after prg is closed too, so the numbers below include everything
                ' the server received until then.
                Application.Run(prg)
                ' Prints every number the modem server collected, separated by commas; an empty
                ' list prints an empty line.
                Console.WriteLine(String.Join(", ", modem.Numeri))
            Case "Loader"
                Application.Run(New RENVENIX.BrasaRel.frmLoader)
            Case "CodiceFiscale"
                ' CodiceFiscale <codice>
                Dim cap As String = "", dataNas As String = "", sesso As String = ""
                ' Prints the check's result followed by the three variables as they stand after
                ' the call. The code is required; a missing args(1) throws.
                Console.WriteLine(New RENVENIX.VerificaDati().ControllaCodiceFiscale(args(1), cap, dataNas, sesso) & " " & cap & " " & dataNas & " " & sesso)
            Case "Ip"
                Console.WriteLine(New RENVENIX.VerificaDati().VerificaIp(args(1)))
            Case "PartitaIva"
                Console.WriteLine(New RENVENIX.VerificaDati().VerificaPartitaIva(args(1)))
            Case "Tipo"
                ' Tipo <valore> <tipo>: il valore si converte nel tipo (per esempio System.Int32)? e il tipo di colonna PostgreSQL.
                Console.WriteLine(RENVENIX.RENVENIXType.Type.ValTip(args(1), args(2)) & " " & RENVENIX.RENVENIXType.Type.getPGTyp(System.Type.GetType(args(2))))
            Case "Stat"
                ' Stat <file> [secondi]: misura un'attesa e la scrive nel file di log.
                Dim sta As New RENVENIX.RENVENIXStat.Stat(args(1))
                ' Avvia and Ferma both use the label "Prova", and Parziale falls between them, so
                ' the log records one measured span with an intermediate mark.
                sta.Avvia("Prova")
                ' Seconds become milliseconds. For example, "Stat log.txt 3" sleeps 3000 ms; no
                ' third argument sleeps 1000 ms.
                Threading.Thread.Sleep(1000 * If(args.Length > 2, CInt(args(2)), 1))
                sta.Parziale("Attesa")
                sta.Ferma("Prova")
            Case "Risorse"
                ' Le icone di TipoIco dalle risorse, le immagini di img.dat e le icone di icons.dat, una accanto all'altra.
                Dim ris As New RENVENIX.RENVENIXRisorse.ScegliRisorse
                ' The flow panel places the pictures left to right and wraps them, scrolling once
                ' they overflow the form.
                Dim pan As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True}
                For Each ico As RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco In [Enum].GetValues(GetType(RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco))
                    ' Every TipoIco member is shown except the one whose value is 0.
                    If ico <> 0 Then pan.Controls.Add(New PictureBox With {.Image = ris.scegliIcona(ico), .Size = New Size(32, 32), .BorderStyle = BorderStyle.FixedSingle})
                Next
                For i As Integer = 0 To 3
                    ' Images 0 to 3 are stretched into 64×32 frames, so sizes differ from those of
                    ' the icons.
                    pan.Controls.Add(New PictureBox With {.Image = ris.scegliImg(i), .Size = New Size(64, 32), .SizeMode = PictureBoxSizeMode.StretchImage, .BorderStyle = BorderStyle.FixedSingle})
                Next
                ' scegliIco_2 returns an Icon, which ToBitmap turns into the Image a PictureBox
                ' needs.
                pan.Controls.Add(New PictureBox With {.Image = ris.scegliIco_2(13).ToBitmap, .Size = New Size(32, 32), .BorderStyle = BorderStyle.FixedSingle})
                ' Shows the combined image that scegliIcoSovrapp builds from the Img and Inf icons
                ' with the two sizes given.
                pan.Controls.Add(New PictureBox With {.Image = ris.scegliIcoSovrapp(RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Img, RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Inf, 32, 16), .Size = New Size(32, 32), .BorderStyle = BorderStyle.FixedSingle})
                Ospita(pan)
            ' Campi (F)
            Case "TextBoxExt"
                ' Una casella per ogni Tipo, con il pulsante d'azione del tipo; l'ultima è numerica con tastiera a schermo.
                Dim frm As New Form With {.Text = "RENVENIXTextBoxExt", .Width = 720, .Height = 620, .AutoScroll = True}
                ' Rows start 8 pixels down and each box advances y by 30. For example, the third
                ' TipObj member sits at 68, and the numeric box takes the first free row after the
                ' last member.
                Dim y As Integer = 8
                ' Builds one box per TipObj member, so adding a member to the enum adds a row
                ' here.
                For Each tipo As RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipObj In [Enum].GetValues(GetType(RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipObj))
                    Dim tb As New RENVENIX.BrasaRel.RENVENIXTextBoxExt With {.Name = tipo.ToString, .Left = 8, .Top = y, .Width = 680}
                    tb.Testolabel = tipo.ToString
                    tb.Filtro = "Immagini (*.png)|*.png|Tutti i file (*.*)|*.*"
                    tb.Firma = "Mario Rossi"
                    tb.ImmagineKeyEveExt = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Inf
                    tb.Tooltip = True
                    ' Only the touch-only type turns on Touch; every other box keeps it off.
                    tb.Touch = (tipo = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipObj.TB_OnlyTouch)
                    tb.Tipo = tipo
                    ' Every box prints the same line, so the output does not tell which box's
                    ' action button was pressed.
                    AddHandler tb.keyExtNtb_Click, Sub(s, e) Console.WriteLine("keyExtNtb_Click")
                    frm.Controls.Add(tb)
                    y += 30
                Next
                ' The numeric, touch-enabled box is added outside the loop, since Numerica is not
                ' one of the TipObj types.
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
                ' The folder is named here but not created by this code.
                pic.pthDir = IO.Path.Combine(IO.Path.GetTempPath, "RENVENIXExample-img")
                pic.Filtro = "Immagini (*.png;*.jpg;*.bmp)|*.png;*.jpg;*.bmp"
                Dim frm As New Form With {.Text = "RENVENIXPictureBox", .Width = 700, .Height = 220}
                Dim salva As New Button With {.Text = "Salva (CaricaImg)", .Top = 130, .Left = 8, .Width = 160}
                ' VB evaluates & operands left to right, so pthFilImg is read after CaricaImg has
                ' run and shows its effect.
                AddHandler salva.Click, Sub(s, e) Console.WriteLine("CaricaImg: " & pic.CaricaImg() & " " & pic.pthFilImg)
                frm.Controls.Add(pic)
                frm.Controls.Add(salva)
                Application.Run(frm)
            Case "ColDia"
                Dim col As New RENVENIX.BrasaRel.RENVENIXColDia
                col.TestoLab = "Colore"
                ' ToArgb packs the colour into the Integer that ColoreLab holds; ColoreChanged
                ' then prints that number.
                col.ColoreLab = Color.SteelBlue.ToArgb
                AddHandler col.ColoreChanged, Sub(s, e) Console.WriteLine("ColoreChanged: " & col.ColoreLab)
                Ospita(col, 300, 120)
            Case "Gb"
                Dim gb As New RENVENIX.BrasaRel.RENVENIXGb With {.Text = "Pagamento", .Width = 360, .Height = 100}
                gb.Lines = New String() {"Contanti", "Assegno", "Bonifico", "Carta", "Ricevuta bancaria"}
                ' This event hands over just the new index, which is printed.
                AddHandler gb.SelectIndex_Changed, Sub(i) Console.WriteLine("SelectIndex_Changed: " & i)
                Ospita(gb, 400, 160)
            Case "DateTimePicker"
                ' Starting with ShowCheckBox on and Checked off gives an empty date, so the first
                ' DBValue read shows the NULL case.
                Dim dtp As New RENVENIX.RENVENIXDateTimePicker With {.ShowCheckBox = True, .Checked = False}
                Dim frm As New Form With {.Text = "RENVENIXDateTimePicker", .Width = 300, .Height = 120}
                Dim leggi As New Button With {.Text = "DBValue", .Top = 40}
                ' A DBNull value prints "NULL"; any other value is printed through CStr.
                AddHandler leggi.Click, Sub(s, e) Console.WriteLine("DBValue: " & If(Convert.IsDBNull(dtp.DBValue), "NULL", CStr(dtp.DBValue)))
                frm.Controls.Add(dtp)
                frm.Controls.Add(leggi)
                Application.Run(frm)
            Case "SctArc"
                ' Le date passano come testo nel formato della cultura corrente, come le legge CDate.
                Dim arc As New RENVENIX.BrasaRel.RENVENIXSctArc
                arc.Utente = "mrossi"
                arc.Stazione = "PC01"
                ' ToShortDateString uses the current culture, the same one CDate parses with, so
                ' the text round-trips on the same machine.
                arc.datCre = New Date(2024, 2, 3).ToShortDateString
                arc.oraCre = "09:30"
                arc.DatMessaInLavoro = New Date(2024, 2, 5).ToShortDateString
                arc.oraMesLav = "10:00"
                arc.DatFineLavoro = New Date(2024, 2, 20).ToShortDateString
                arc.oraFinLav = "18:00"
                arc.pathArc = "\\SERVER\archivio\2024"
                ' The host form is sized from the control's own size plus a margin for the borders
                ' and title bar.
                Ospita(arc, arc.Width + 40, arc.Height + 60)
            Case "SctFil"
                Dim fil As New RENVENIX.BrasaRel.RENVENIXSctFil
                fil.PathFile = "C:\documenti\offerta.doc"
                ' The value is ten '*'-separated fields: a file name, a folder, three date/time
                ' pairs with each date in the current short format, then two more fields.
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
                    ' Caption and icon come from parallel arrays at the same index, so item i gets
                    ' caption i and icon i.
                    Dim ite As New RENVENIX.BrasaRel.RENVENIXMnuIte With {.Text = {"Nuovo", "Apri", "Salva"}(i)}
                    ite.Icona = icone(i)
                    ' The sender is cast to MenuItem, so one handler shape prints whichever item
                    ' was clicked.
                    AddHandler ite.Click, Sub(s, e) Console.WriteLine("Click: " & CType(s, MenuItem).Text)
                    file.MenuItems.Add(ite)
                Next
                mnu.MenuItems.Add(file)
                mnu.ApplyTheme()
                ' Form.Menu takes a classic MainMenu, so the menu is attached here rather than
                ' added as a control.
                Dim frm As New Form With {.Text = "RENVENIXMnu", .Width = 400, .Height = 200, .Menu = mnu}
                Application.Run(frm)

            ' Dati e controlli sui dati (T, C)
            Case "ComboBox"
                Dim ncb As New RENVENIX.BrasaRel.RENVENIXComboBox With {.Dock = DockStyle.Top, .dsEle = New DataSet, .ValueMemberCb = "idkey", .ColumnsDisplayMembers = "articolo"}
                ' OspitaDati supplies the data access and the table "righe" in schema "public"
                ' before the combo is shown.
                OspitaDati(ncb, New RENVENIX.Glb.sctParCmp With {.strNomTabGen = "righe", .dbRif = "public"})
            Case "DataGrid"
                ' accEle starts as Nothing; the code below reads it, relying on the load call to
                ' fill it and frm.
                Dim acc As RENVENIX.Glb.sctAccDat = AccessoDatiEsempio(), accEle As RENVENIX.Glb.sctAccDat = Nothing
                Dim frm As New RENVENIX.Glb.sctFrmGstEdi
                ' The same access object is passed in both access positions.
                Call New RENVENIX.clsLoaSctDat().loadSctFrmGstEdiEle(acc, accEle, acc, frm, New RENVENIX.Glb.sctParCmp With {.strNomTabGen = "righe", .dbRif = "public"})
                Dim ndg As New RENVENIX.BrasaRel.RENVENIXDataGrid With {.Dock = DockStyle.Fill, .DatPro = accEle.DatPro, .cnnStr = accEle.CnnStr, _
                                                                       .nomDb = accEle.NomDb, .dsEle = New DataSet, .sctFrm = frm}
                ' The grid is filled before it is hosted, so it shows rows as soon as the form
                ' opens.
                ndg.fillNdg()
                Ospita(ndg)
            Case "PanRch"
                Dim acc As RENVENIX.Glb.sctAccDat = AccessoDatiEsempio(), accEle As RENVENIX.Glb.sctAccDat = Nothing
                Dim frm As New RENVENIX.Glb.sctFrmGstEdi
                Call New RENVENIX.clsLoaSctDat().loadSctFrmGstEdiEle(acc, accEle, acc, frm, New RENVENIX.Glb.sctParCmp With {.strNomTabGen = "righe", .dbRif = "public"})
                ' The original list query is copied from frm after the load call has filled it.
                Dim rch As New RENVENIX.BrasaRel.RENVENIXPanRch With {.Dock = DockStyle.Left, .Width = 240, .sctAccDat = accEle, .sctFrm = frm, .strSqlEleOri = frm.strSqlEle}
                Ospita(rch)
            Case "TabLnk"
                Dim tab As New RENVENIX.BrasaRel.RENVENIXTabLnk With {.Dock = DockStyle.Fill, .dsEle = New DataSet, .strKeySel = "1", .strNomCmpRifPad = "idpad"}
                OspitaDati(tab, New RENVENIX.Glb.sctParCmp With {.strNomTabGen = "righe", .dbRif = "public"})
            Case "TabLnkM"
                ' Same setup as TabLnk, plus the field "ord" that orders the linked rows.
                Dim tab As New RENVENIX.BrasaRel.RENVENIXTabLnkM With {.Dock = DockStyle.Fill, .dsEle = New DataSet, .strKeySel = "1", .strNomCmpRifPad = "idpad", .nomCmpOrd = "ord"}
                OspitaDati(tab, New RENVENIX.Glb.sctParCmp With {.strNomTabGen = "righe", .dbRif = "public"})
            Case "TreeData"
                Dim acc As RENVENIX.Glb.sctAccDat = AccessoDatiEsempio()
                acc.NomFilSrv = "tmp"          ' archivio in \\tmp\renvenix\<radice> (/tmp/renvenix sotto Mono con MONO_IOMAP=all)
                acc.PthLav = "\renvenix"
                Dim tre As New RENVENIX.Tree.RENVENIXTreeData With {.Dock = DockStyle.Fill, .sctAccDat = acc, .sctAccDatRenvenixTls = acc, .NomTabPri = "ordini", _
                                                                   .NomTabCnfNod = "tabcnfnod", .StaMod = "MOD", .Radice = "1"}
                Ospita(tre)

            ' Componenti esterni (H)
            Case "RENVENIXScheduler"
                ' RENVENIXScheduler <risorsa> [<risorsa>…]: le righe del planner; stampa ogni evento che il controllo passa all'host.
                Dim sch As New RENVENIX.BrasaRel.RENVENIXScheduler With {.Dock = DockStyle.Fill}
                ' Every argument after the first becomes one resource row, in the order given;
                ' with none the planner has no rows.
                For Each nome As String In args.Skip(1)
                    sch.AddRes(nome)
                Next
                AddHandler sch.NewAppEvent, Sub(s, a) Console.WriteLine("NewAppEvent: " & Descrivi(sch, a))
                AddHandler sch.ModAppEvent, Sub(s, a) Console.WriteLine("ModAppEvent: " & Descrivi(sch, a))
                AddHandler sch.CloAppEvent, Sub(s, a) Console.WriteLine("CloAppEvent: " & Descrivi(sch, a))
                AddHandler sch.AppChangedEvent, Sub(s, a) Console.WriteLine("AppChangedEvent: " & Descrivi(sch, a))
                AddHandler sch.AppCatChangedEvent, Sub(s, a) Console.WriteLine("AppCatChangedEvent: " & Descrivi(sch, a))
                ' DelAppEvent takes the affected rows ByRef. Nothing prints "annullato"; otherwise
                ' those rows are described instead of the appointment's own.
                AddHandler sch.DelAppEvent, Sub(s As RENVENIX.BrasaRel.RENVENIXScheduler, a As RENVENIX.BrasaRel.RENVENIXScheduler.Appuntamento, ByRef idx As Integer()) _
                                                Console.WriteLine("DelAppEvent: " & If(idx Is Nothing, "annullato", Descrivi(sch, a, idx)))
                AddHandler sch.AppMovedEvent, Sub(a, b) Console.WriteLine("AppMovedEvent: " & Descrivi(sch, a) & " … " & Descrivi(sch, b))
                AddHandler sch.AddLinkEvent, Sub(a, b) Console.WriteLine("AddLinkEvent: " & Descrivi(sch, a) & " -> " & Descrivi(sch, b))
                AddHandler sch.DelLinkEvent, Sub(a, b) Console.WriteLine("DelLinkEvent: " & Descrivi(sch, a) & " -> " & Descrivi(sch, b))
                AddHandler sch.SwappedAppEvent, Sub(p, a, b) Console.WriteLine("SwappedAppEvent: " & Descrivi(sch, p) & " -> " & Descrivi(sch, a) & " <-> " & Descrivi(sch, b))
                Ospita(sch, 800, 500)
            Case "RENVENIXGra"
                ' RENVENIXGra "<select>": la select dà la data in serx1 e i valori in sery1..sery4 e serdif..serdif3 (ogni serie ha il nome
                ' della sua colonna); "mese" e "anno" diventano il mese e l'anno scelti, e OK carica. Con "mese" l'asse X va per giorni,
                ' senza per mesi. Dopo ogni caricamento stampa ogni serie con i suoi punti.
                Dim acc As RENVENIX.Glb.sctAccDat = AccessoDatiEsempio()
                ' The base string already ends in ";", so this yields "...;Database=renvenix;
                ' user=postgres; password=postgres" with the defaults. Month and year start at the
                ' current date.
                Dim gra As New RENVENIX.BrasaRel.RENVENIXGra With {.CnnStr = acc.CnnStr & " user=" & acc.NomUte & "; password=" & acc.PasUte, _
                                                                  .DatPro = acc.DatPro, .SelCmd = args(1), .mese = Now.Month, .anno = Now.Year}
                ' String.Contains is an ordinal, case-sensitive test, so only lowercase "mese"
                ' selects the monthly chart.
                gra.tipoGra = If(args(1).Contains("mese"), RENVENIX.BrasaRel.RENVENIXGra.tipGra.mensile_Isto, RENVENIX.BrasaRel.RENVENIXGra.tipGra.annuale_Isto)
                gra.tipDatSerX = If(args(1).Contains("mese"), RENVENIX.BrasaRel.RENVENIXGra.tipDat.Data_Mese, RENVENIX.BrasaRel.RENVENIXGra.tipDat.Data_Anno)
                ' The series match uses word boundaries and ignores case. For example, "SELECT d
                ' AS serx1, v AS SERY1, w AS serdif2 ..." keeps sery1 and serdif2, while "sery10"
                ' would not match sery1.
                Dim nomi = {"sery1", "sery2", "sery3", "sery4", "serdif", "serdif2", "serdif3"}.Where(Function(c) Text.RegularExpressions.Regex.IsMatch(args(1), "\b" & c & "\b", Text.RegularExpressions.RegexOptions.IgnoreCase)).ToArray
                For Each c As String In nomi
                    ' Late binding finds the property by name regardless of case, and each series
                    ' gets its own column name as its value.
                    CallByName(gra, "nom" & c, CallType.Let, c)     ' nomSerY1 = "sery1", ..., nomSerDif3 = "serdif3"
                Next
                ' Runs each time gra adds a child control. The cast requires that child to be a
                ' Dundas Chart holding a series named after every matched column.
                AddHandler gra.ControlAdded, Sub(s, e)
                                                 For Each c As String In nomi
                                                     Dim pts = CType(e.Control, Dundas.Charting.WinControl.Chart).Series(c).Points
                                                     ' Each point prints its axis label if it has one,
                                                     ' otherwise its X value read as an OLE Automation
                                                     ' date, then its first Y value.
                                                     Console.WriteLine(c & ": " & String.Join(" ", Enumerable.Range(0, pts.Count).Select(Function(i) _
                                                         If(pts(i).AxisLabel <> "", pts(i).AxisLabel, Date.FromOADate(pts(i).XValue).ToShortDateString) & "=" & pts(i).YValues(0))))
                                                 Next
                                             End Sub
                Ospita(gra, 780, 620)
            Case "RENVENIXCrVie"
                Ospita(New RENVENIX.BrasaRel.RENVENIXCrVie With {.Dock = DockStyle.Fill}, 800, 500)
            Case "RenvenixFlashPlayer"
                ' RenvenixFlashPlayer <file.swf> [codice]: a form aperto dà al controllo il filmato e il codice, poi stampa le variabili
                ' che il controllo ha dato al lettore.
                Dim fp As New RENVENIX.BrasaRel.RENVENIXFlashPlayer
                Dim frm As New Form With {.Text = fp.GetType.Name, .Width = 500, .Height = 400}
                frm.Controls.Add(fp)
                ' The movie and code are set only once the form is shown, so the control is
                ' already on a visible form.
                AddHandler frm.Shown, Sub()
                                          fp.pathSwf = args(1)
                                          If args.Length > 2 Then fp.rifcodpa = args(2)
                                          ' The player is found by name among fp's child controls,
                                          ' and every variable the control set on it is printed as
                                          ' "name = value".
                                          For Each v In CType(fp.Controls.Find("renvenixSwf", True)(0), AxShockwaveFlashObjects.AxShockwaveFlash).Variables
                                              Console.WriteLine(v.Key & " = " & v.Value)
                                          Next
                                      End Sub
                Application.Run(frm)
            Case "RenvenixGstWrl"
                ' RenvenixGstWrl <file.wrl> <min> <max>: i valori vanno alla legenda come l'utente li ha scritti.
                Ospita(New RENVENIX.BrasaRel.RenvenixGstWrl With {.Dock = DockStyle.Fill, .pthFil = args(1), .minVal = args(2), .maxVal = args(3)}, 700, 640)

            Case Else
                Console.WriteLine("Uso: RENVENIXExample <Nome>   (i nomi sono nel README)")
        End Select
    End Sub

    ''' <summary>
    ''' Mostra il controllo su un form semplice.
    ''' </summary>
    Private Sub Ospita(ByVal ctl As Control, Optional ByVal larghezza As Integer = 500, Optional ByVal altezza As Integer = 400)
        ' The form title is the control's type name; without sizes the form is 500×400.
        Dim frm As New Form With {.Text = ctl.GetType.Name, .Width = larghezza, .Height = altezza}
        frm.Controls.Add(ctl)
        ' Blocks until the form closes, so each case hosts exactly one window.
        Application.Run(frm)
    End Sub

    ''' <summary>
    ''' Un appuntamento dello scheduler come lo stampa l'esempio: le risorse (quelle indicate, se no
    ''' quelle su cui si vede), inizio e fine.
    ''' </summary>
    Private Function Descrivi(ByVal sch As RENVENIX.BrasaRel.RENVENIXScheduler, ByVal app As RENVENIX.BrasaRel.RENVENIXScheduler.Appuntamento, _
                              Optional ByVal righe As Integer() = Nothing) As String
        ' Events can carry no appointment; these print "(nessuno)".
        If app Is Nothing Then Return "(nessuno)"
        ' Explicit rows win over app.IdxRis(). Each index is turned into a resource name through
        ' GetRes. For example, rows {0, 2} over resources A, B, C print "A, C" followed by the
        ' start and end.
        Return String.Join(", ", If(righe, app.IdxRis()).Select(Function(i) sch.GetRes(i).Nome)) & " " & app.DataInizio & " - " & app.DataFine
    End Function

    ''' <summary>
    ''' Accesso ai dati dell'esempio: server, utente e password da RENVENIX_PG_HOST, _USER, _PASSWORD,
    ''' database da RENVENIX_PG_DB (predefiniti 127.0.0.1, postgres, postgres, renvenix); schema public,
    ''' configurazione in opzcnf.
    ''' </summary>
    Private Function AccessoDatiEsempio() As RENVENIX.Glb.sctAccDat
        Dim acc As New RENVENIX.Glb.sctAccDat
        acc.DatPro = "PostgreSQL"
        ' User and password are kept in their own fields, not in CnnStr, unlike the DiaCb string
        ' built in Main.
        acc.NomUte = If(Environment.GetEnvironmentVariable("RENVENIX_PG_USER"), "postgres")
        acc.PasUte = If(Environment.GetEnvironmentVariable("RENVENIX_PG_PASSWORD"), "postgres")
        ' With no variables set, this gives "Host=" plus the local default, then
        ' ";Database=renvenix;".
        acc.CnnStr = "Host=" & If(Environment.GetEnvironmentVariable("RENVENIX_PG_HOST"), "127.0.0.1") & _
                     ";Database=" & If(Environment.GetEnvironmentVariable("RENVENIX_PG_DB"), "renvenix") & ";"
        ' NomDb carries the schema name here, while the database name lives only in CnnStr.
        acc.NomDb = "public"
        acc.NomTabOpzCnf = "opzcnf"
        ' Records the current machine's name.
        acc.NomPc = Environment.MachineName
        Return acc
    End Function

    ''' <summary>
    ''' Ospita un controllo dei dati dopo avergli dato l'accesso ai dati e la tabella da mostrare.
    ''' </summary>
    Private Sub OspitaDati(ByVal ctl As RENVENIX.BrasaRel.RENVENIXUserControl, ByVal par As RENVENIX.Glb.sctParCmp)
        ' Each call builds fresh access data from the environment.
        ctl.sctAccDat = AccessoDatiEsempio()
        ' The same access value fills both fields, so both point at one database.
        ctl.sctAccDatRenvenixTls = ctl.sctAccDat
        ' The caller's table parameters are set last, just before the control is hosted.
        ctl.sctParCmp = par
        Ospita(ctl)
    End Sub
End Module
