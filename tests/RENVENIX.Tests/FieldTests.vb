Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports RENVENIX.BrasaRel
Imports RENVENIX.RENVENIXDialog
Imports Xunit
Imports TipObj = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipObj

''' <summary>
''' Campi (F): ogni controllo su un form come lo ospita un chiamante, usato come lo usa l'utente.
''' </summary>
<Collection("UI")>
Public Class FieldTests
    ''' <summary>
    ''' Instance plus NonPublic binding flags, used with reflection to reach the protected handlers
    ''' (OnButtonClick, OnKeyPress, OnDrawItem) and the private bounds field that the tests call
    ''' directly.
    ''' </summary>
    Private Const Interni As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    ''' <summary>
    ''' Puts the control on a 760x420 form and shows it, so handles exist and focus, binding and
    ''' modal windows behave as at run time. Callers dispose the form with Using, which also
    ''' disposes the hosted controls.
    ''' </summary>
    Private Shared Function Ospita(ByVal ctl As Control) As Form
        Dim frm As New Form With {.Width = 760, .Height = 420}
        frm.Controls.Add(ctl)
        frm.Show()
        Return frm
    End Function

    ''' <summary>
    ''' Builds a 680-wide box whose label is the enum name of its type, so TB_OnlyTouch gets the
    ''' label "TB_OnlyTouch". The type is set first and the text is assigned after it.
    ''' </summary>
    Private Shared Function Casella(ByVal tipo As TipObj, Optional ByVal testo As String = "") As RENVENIXTextBoxExt
        Dim tb As New RENVENIXTextBoxExt With {.Width = 680}
        tb.Testolabel = tipo.ToString
        tb.Tipo = tipo
        tb.Testo = testo
        Return tb
    End Function

    ''' <summary>Il pulsante d'azione del Tipo (labDat.Tag).</summary>
    Private Shared Function Azione(ByVal tb As RENVENIXTextBoxExt) As Button
        ' CType on a Tag that holds no Button throws InvalidCastException. If the Tag is Nothing,
        ' the result is Nothing and the caller's PerformClick fails.
        Return CType(Trova(tb, "labDat").Tag, Button)
    End Function

    ''' <summary>Testo del messaggio della libreria (frmDia) aperto da azione, Nothing se non se ne apre.</summary>
    Private Shared Function Messaggio(ByVal azione As Action) As String
        Dim testo As String = Nothing
        ' The responder takes the library dialog type, the key to press and a callback that copies
        ' tbMsg. It lives only while azione runs, so testo stays Nothing when no frmDia opens,
        ' which lets InlineData rows pass Nothing to mean "no message".
        Using tmr = Rispondi(Of frmDia)("keyOk", Sub(f) testo = Trova(f, "tbMsg").Text)
            azione()
        End Using
        Return testo
    End Function

    ''' <summary>Quante finestre MessageBox (MsgBox) apre azione; le chiude.</summary>
    Private Shared Function MessageBoxAperti(ByVal azione As Action) As Integer
        Dim n As Integer = 0
        ' A Windows Forms timer ticks on the UI thread every 100 ms, including while a modal
        ' MsgBox pumps messages. That is how the handler can close the box and let azione return.
        Using tmr As New Timer With {.Interval = 100}
            AddHandler tmr.Tick, Sub()
                                     ' ToList takes a snapshot first, because Close removes forms
                                     ' from Application.OpenForms while the loop is still
                                     ' enumerating it.
                                     For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                         ' Only a visible form whose runtime type name is
                                         ' MessageBoxForm counts. Each one is counted once, at the
                                         ' moment it is closed.
                                         If f.Visible AndAlso f.GetType.Name = "MessageBoxForm" Then n += 1 : f.Close()
                                     Next
                                 End Sub
            tmr.Start()
            azione()
            ' Pumps the messages still pending once before the timer is disposed, so a box raised
            ' at the very end of azione can still be caught.
            Application.DoEvents()
        End Using
        Return n
    End Function

    ''' <summary>
    ''' Looks up the renvenixTlb toolbar and takes the first button the predicate accepts. First
    ''' throws if no button matches.
    ''' </summary>
    Private Shared Sub Premi(ByVal ctl As Control, ByVal pulsante As Func(Of ToolBarButton, Boolean))
        Dim tlb = CType(Trova(ctl, "renvenixTlb"), ToolBar)
        Dim btn = tlb.Buttons.Cast(Of ToolBarButton).First(pulsante)
        ' Calls the protected OnButtonClick through reflection, so the toolbar's ButtonClick
        ' handlers run as they would on a real click.
        GetType(ToolBar).GetMethod("OnButtonClick", Interni).Invoke(tlb, {New ToolBarButtonClickEventArgs(btn)})
    End Sub


    <Fact>
    Public Sub CasellaConEtichettaLegataTramiteTesto()
        Dim righe As New DataTable
        righe.Columns.Add("nome")
        righe.Rows.Add("Mario")
        Dim tb = Casella(TipObj.TB_OnlyTouch)
        Dim altro As New TextBox
        Using frm = Ospita(tb)
            frm.Controls.Add(altro)
            ' Binds Testo to the nome column. With the default OnValidation update mode, the row
            ' changes only when the control validates.
            tb.DataBindings.Add("Testo", righe, "nome")
            Assert.Equal("Mario", Trova(tb, "tbDat").Text)
            Assert.Equal("TB_OnlyTouch", Trova(tb, "labDat").Text)
            ' The order matters: focus the inner box, change its text, then move focus to another
            ' control. Leaving the box triggers validation, which pushes the new text into row 0.
            ' Without the focus change the row would keep the old value.
            Trova(tb, "tbDat").Focus()
            Trova(tb, "tbDat").Text = "Luigi"
            altro.Focus()
            Assert.Equal("Luigi", righe.Rows(0)("nome"))
        End Using
    End Sub

    ''' <summary>
    ''' Rows trace the numeric filter. A digit, or a minus on an empty box, is accepted. A comma is
    ''' accepted on "1", but a second comma on "1,5" is rejected with a warning. A letter is
    ''' rejected with a warning. When the box is read-only, a letter is rejected silently.
    ''' </summary>
    <Theory>
    <InlineData("5", "", False, False, Nothing)>
    <InlineData("-", "", False, False, Nothing)>
    <InlineData(",", "1", False, False, Nothing)>
    <InlineData(",", "1,5", False, True, "Inserire un valore numerico.")>
    <InlineData("a", "", False, True, "Inserire un valore numerico.")>
    <InlineData("a", "", True, True, Nothing)>
    Public Sub NumericaAccettaSoloUnNumero(ByVal tasto As Char, ByVal testo As String, ByVal solaLettura As Boolean, ByVal rifiutato As Boolean, ByVal avviso As String)
        Dim tb = Casella(TipObj.TB_OnlyTouch, testo)
        tb.Numerica = True
        tb.ReaOnl = solaLettura
        Using frm = Ospita(tb)
            ' The same args object is passed to the handler and then inspected. Handled = True
            ' means the key was discarded.
            Dim e As New KeyPressEventArgs(tasto)
            Dim box = Trova(tb, "tbDat")
            ' Invokes the protected OnKeyPress on the inner box, so every KeyPress handler runs.
            ' Messaggio captures the text of any library warning this raises.
            Assert.Equal(avviso, Messaggio(Sub() GetType(Control).GetMethod("OnKeyPress", Interni).Invoke(box, {e})))
            Assert.Equal(rifiutato, e.Handled)
        End Using
    End Sub

    ''' <summary>I tipi che aprono una finestra: la finestra riceve il testo, e il testo torna con OK.</summary>
    <Theory>
    <InlineData(TipObj.TB_CallTel, "0612345678", "frmTel", "ntbNumTel/tbDat", Nothing, "keyCan", "0612345678")>
    <InlineData(TipObj.TB_SendFax, "0612345678", "frmFax", "ntbNumFax/tbDat", Nothing, "keyCan", "0612345678")>
    <InlineData(TipObj.Tb_Calcolatrice, "12", "RenvenixCalc", "TextBox1/tbDat", "15", "keyOk", "15")>
    <InlineData(TipObj.Tb_Memo, "nota", "frmEdiRtf", "rtfTmp/rtb", "nota corretta", "keyOk", "nota corretta")>
    Public Sub TipoApreLaSuaFinestra(ByVal tipo As TipObj, ByVal testo As String, ByVal finestra As String, ByVal campo As String,
                                     ByVal nuovo As String, ByVal pulsante As String, ByVal atteso As String)
        ' campo is a "container/inner" path, split on '/'. The callback records what the window
        ' was handed and, when nuovo is given, replaces it before the chosen key is pressed.
        Dim tb = Casella(tipo, testo)
        Dim visto As String = Nothing
        Using frm = Ospita(tb)
            ' The window is matched by name and answered with pulsante. Telephone and fax are
            ' cancelled, so their text must come back unchanged. Calculator and memo are
            ' confirmed, so the edited value must come back.
            Using tmr = RispondiA(finestra, pulsante, Sub(f)
                                                         Dim c = Trova(Trova(f, campo.Split("/"c)(0)), campo.Split("/"c)(1))
                                                         visto = c.Text
                                                         If nuovo IsNot Nothing Then c.Text = nuovo
                                                     End Sub)
                Azione(tb).PerformClick()
            End Using
            ' First the window must have received the box's current text on opening. Then the box
            ' must hold the value for the button pressed: the original on keyCan, the edited one
            ' on keyOk.
            Assert.Equal(testo, visto)
            Assert.Equal(atteso, tb.Testo)
        End Using
    End Sub

    ''' <summary>
    ''' The action button validates the typed value and shows the result in a library message. cap
    ''' is expected only for the valid tax-code row; every other row leaves CapNascita Nothing.
    ''' </summary>
    <Theory>
    <InlineData(TipObj.Tb_CodiceFiscale, "RSSMRA85T10A562S", "Codice fiscale valido.", "A562")>
    <InlineData(TipObj.Tb_CodiceFiscale, "RSSMRA85T10A562", "Non sono 16 caratteri", Nothing)>
    <InlineData(TipObj.Tb_PartitaIva, "01234560017", "Partita IVA valida.", Nothing)>
    <InlineData(TipObj.Tb_PartitaIva, "01234560018", "Partita IVA non valida.", Nothing)>
    <InlineData(TipObj.Tb_IndirizzoIp, "127.0.0", "Indirizzo Ip non valido", Nothing)>
    Public Sub TipoVerificaIlSuoDato(ByVal tipo As TipObj, ByVal testo As String, ByVal avviso As String, ByVal cap As String)
        Dim tb = Casella(tipo, testo)
        Using frm = Ospita(tb)
            ' AddressOf binds to the Button returned by Azione(tb) when the delegate is created,
            ' so Messaggio clicks that particular button.
            Assert.Equal(avviso, Messaggio(AddressOf Azione(tb).PerformClick))
            ' Only a successful tax-code check fills CapNascita. The short code and the other
            ' types leave it Nothing.
            Assert.Equal(cap, tb.CapNascita)
        End Using
    End Sub

    <Fact>
    Public Sub FirmaEEventoEsterno()
        Dim firma = Casella(TipObj.Tb_Firma)
        firma.Firma = "Mario Rossi"
        Dim evento = Casella(TipObj.Tb_EventoExt)
        Dim cliccato As Object = Nothing
        ' The handler records the sender, to show that the external event is raised with the
        ' control itself as its source.
        AddHandler evento.keyExtNtb_Click, Sub(s, e) cliccato = s
        Using frm = Ospita(firma)
            frm.Controls.Add(evento)
            ' The signature button copies Firma into Testo. The event type's button raises
            ' keyExtNtb_Click instead of opening anything.
            Azione(firma).PerformClick()
            Azione(evento).PerformClick()
            Assert.Equal("Mario Rossi", firma.Testo)
            Assert.Same(evento, cliccato)
        End Using
    End Sub

    <Fact>
    Public Sub CalcoloDelCodiceFiscaleRiempieLaCasella()
        Dim tb = Casella(TipObj.Tb_CodiceFiscale)
        Dim codice As String = Nothing
        Using frm = Ospita(tb)
            ' The callback fills name, surname and place code, presses keyCal to compute, reads
            ' the result label and then confirms with keyOk.
            Using tmr = Rispondi(Of RENVENIX.frmCalCod)("keyOk", Sub(f)
                                                                   Trova(Trova(f, "ntbNom"), "tbDat").Text = "Mario"
                                                                   Trova(Trova(f, "ntbCog"), "tbDat").Text = "Rossi"
                                                                   Trova(Trova(f, "ntbCap"), "tbDat").Text = "A562"
                                                                   CType(Trova(f, "keyCal"), Button).PerformClick()
                                                                   codice = Trova(f, "labCodFis").Text
                                                               End Sub)
                ' The calculation button lives in the outer control's Tag, not in labDat's Tag as
                ' the action button does.
                CType(tb.Tag, Button).PerformClick()
            End Using
            Assert.StartsWith("RSSMRA", codice)
            ' Confirming copies the computed code into Testo, and the entered name and place code
            ' into Nome and CapNascita.
            Assert.Equal(codice, tb.Testo)
            Assert.Equal("Mario", tb.Nome)
            Assert.Equal("A562", tb.CapNascita)
        End Using
    End Sub

    <Fact>
    Public Sub TastieraASchermoRestituisceIlTesto()
        Dim tb = Casella(TipObj.TB_OnlyTouch, "ab")
        ' Touch = True adds an on-screen keyboard button, which is kept in the inner box's Tag.
        tb.Touch = True
        Dim visto As String = Nothing
        Using frm = Ospita(tb)
            ' The keyboard form receives the current text in tbTes. Whatever it holds when keyOk
            ' is pressed becomes the new Testo.
            Using tmr = Rispondi(Of RENVENIX.frmRENVENIXTas)("keyOk", Sub(f)
                                                                        visto = Trova(f, "tbTes").Text
                                                                        Trova(f, "tbTes").Text = "abc"
                                                                    End Sub)
                CType(Trova(tb, "tbDat").Tag, Button).PerformClick()
            End Using
            Assert.Equal("ab", visto)
            Assert.Equal("abc", tb.Testo)
        End Using
    End Sub

    ''' <summary>RENVENIXInsPwd tiene utente e password nel Tag delle caselle e poi chiede la tastiera.</summary>
    <Fact>
    Public Sub TagDelChiamanteNonFermaLaTastiera()
        Dim tb = Casella(TipObj.TB_OnlyTouch)
        Using frm = Ospita(tb)
            ' The caller's own value goes in the outer Tag, separate from the inner Tag where the
            ' keyboard button is stored.
            tb.Tag = "mario"
            ' Turning Touch on must open no MessageBox, even though the outer Tag is already
            ' taken.
            Assert.Equal(0, MessageBoxAperti(Sub() tb.Touch = True))
            Dim tastiera = CType(Trova(tb, "tbDat").Tag, Button)
            ' The keyboard button is aligned to the right edge: its Left equals the control width
            ' minus the button width. The caller's Tag is left untouched.
            Assert.Equal(tb.Width - tastiera.Width, tastiera.Left)
            Assert.Equal("mario", tb.Tag)
        End Using
    End Sub

    <Fact>
    Public Sub CodiceFiscaleScrittoInMinuscoloDiventaMaiuscoloNellOrdine()
        Dim tb = Casella(TipObj.Tb_CodiceFiscale)
        Using frm = Ospita(tb)
            Dim box = CType(Trova(tb, "tbDat"), TextBox)
            For Each c As Char In "rssmra85"
                ' Each SelectedText assignment inserts one character at the caret, as typing does.
                ' The lowercase input must come out uppercase with its order unchanged.
                box.SelectedText = c
            Next
            Assert.Equal("RSSMRA85", tb.Testo)
        End Using
    End Sub

    <Fact>
    Public Sub FontDellaCasellaEDellaLabel()
        Dim tb = Casella(TipObj.TB_OnlyTouch)
        tb.FntTb = New Font(FontFamily.GenericSerif, 12)
        tb.FntLab = New Font(FontFamily.GenericMonospace, 12)
        ' These properties only read back what was set, so the box needs no hosting form.
        Assert.Equal(FontFamily.GenericSerif.Name, tb.FntTb.Name)
        Assert.Equal(FontFamily.GenericMonospace.Name, tb.FntLab.Name)
    End Sub

    <Fact>
    Public Sub PiuRigheSenzaCarattereDiPassword()
        Dim tb = Casella(TipObj.TB_OnlyTouch)
        ' Three lines make the inner box multiline only while no password character is set.
        ' Setting '*' turns Multiline back off.
        tb.NumLine = 3
        tb.PasswordChar = Nothing
        Assert.True(CType(Trova(tb, "tbDat"), TextBox).Multiline)
        tb.PasswordChar = "*"c
        Assert.False(CType(Trova(tb, "tbDat"), TextBox).Multiline)
    End Sub


    <Fact>
    Public Sub TestoRtfFormattatoEModificato()
        Dim rtf As New RENVENIXTexBoxRtf With {.Dock = DockStyle.Fill}
        rtf.TestoFormattato = "{\rtf1\ansi Testo di prova}"
        Using frm = Ospita(rtf)
            Dim rtb = CType(Trova(rtf, "rtb"), RichTextBox)
            ' Selects the first five characters so that the toolbar presses apply to that word.
            rtb.Select(0, 5)
            ' Four buttons, found by image key, are pressed in turn. Their combined effect must be
            ' bold, italic and underline together, plus centred alignment.
            For Each chiave As String In {"80.ico", "81.ico", "82.ico", "87.ico"}
                Premi(rtf, Function(b) b.ImageKey = chiave)
            Next
            Assert.Equal(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline, rtb.SelectionFont.Style)
            Assert.Equal(HorizontalAlignment.Center, rtb.SelectionAlignment)
            ' Collapses the selection at the end, so the insertion is appended. Testo returns
            ' plain text without the RTF markup.
            rtb.Select(rtb.TextLength, 0)
            rtb.SelectedText = " scritto"
            Assert.Equal("Testo di prova scritto", rtf.Testo)
            ' L'editor si apre con la parola formattata; quello che vi si scrive torna nella casella con la formattazione.
            Dim grassetto As Boolean
            Using tmr = Rispondi(Of frmEdiRtf)("keyOk", Sub(f)
                                                            Dim ed = CType(Trova(f, "rtb"), RichTextBox)
                                                            ed.Select(0, 5)
                                                            grassetto = ed.SelectionFont.Bold
                                                            ed.Select(5, 0)
                                                            ed.SelectedText = " rivisto"
                                                        End Sub)
                ' This toolbar button opens the editor with the current content. The editor
                ' inserts " rivisto" after the first word, and keyOk returns the merged text to
                ' the control.
                Premi(rtf, Function(b) b.ImageKey = "17.ico")
            End Using
            Assert.True(grassetto)
            ' Mono chiude il testo letto dall'RTF con un a capo.
            Assert.Equal("Testo rivisto di prova scritto", rtf.Testo.TrimEnd)
            ' Reselects the first word to check that its three styles survived the trip through
            ' the editor.
            rtb.Select(0, 5)
            Assert.Equal(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline, rtb.SelectionFont.Style)
        End Using
    End Sub

    <Fact>
    Public Sub TestoHtmlSulBrowserEGrezzo()
        ' Writes stale content beforehand to the temporary page file in the startup folder. The
        ' later check then shows that switching tabs overwrites it.
        Dim tmp = Path.Combine(Application.StartupPath, "filTmpNew.html")
        File.WriteAllText(tmp, "<p>rimasto</p>")
        Dim htm As New RENVENIXTexBoxHtm With {.Dock = DockStyle.Fill}
        Using frm = Ospita(htm)
            htm.Testo = "<p>uno</p>"
            Assert.Equal("<p>uno</p>", htm.Testo)
            ' The browser is the first control of the tabPagTxt page. A designMode of "on" means
            ' the page can be edited in place.
            Dim doc = CType(CType(Trova(htm, "tabPagTxt").Controls(0), AxSHDocVw.AxWebBrowser).Document, mshtml.HTMLDocument)
            Assert.Equal("on", doc.designMode)
            ' The command of the button at image index 80 must reach the document, whose Commands
            ' list then holds "Bold".
            Premi(htm, Function(b) b.ImageIndex = 80)
            Assert.Contains("Bold", doc.Commands)
            ' Quel che l'utente cambia sulla pagina si legge senza cambiare scheda.
            doc.documentElement.innerHTML = "<p><b>uno</b></p>"
            Assert.Equal("<p><b>uno</b></p>", htm.Testo)
            Dim tab = CType(Trova(htm, "tabCtr"), TabControl)
            Dim grezzo = Trova(htm, "renvenixRtbHtm")
            ' Moving to the raw tab copies the page HTML into the raw box and into the temporary
            ' file.
            tab.SelectedIndex = 1
            Assert.Equal("<p><b>uno</b></p>", grezzo.Text)
            Assert.Equal("<p><b>uno</b></p>", File.ReadAllText(tmp))
            grezzo.Text = "<p>due</p>"
            ' Raw text edited in the second tab goes back to the page when the first tab is
            ' reselected, and no MessageBox may appear.
            Assert.Equal(0, MessageBoxAperti(Sub() tab.SelectedIndex = 0))
            Assert.Equal("<p>due</p>", htm.Testo)
            htm.Testo = "<p>tre</p>"
            Assert.Equal("<p>tre</p>", htm.Testo)
            ' Removes the temporary page file before the form is disposed.
            htm.cancellaFileTmp()
        End Using
    End Sub

    ' Prima di una pagina: la barra non fa nulla, l'errore della scheda grezza non diventa il testo
    ' e la casella torna abilitata al cambio di scheda seguente.
    <Fact>
    Public Sub HtmlPrimaDellaPagina()
        Dim htm As New RENVENIXTexBoxHtm With {.Dock = DockStyle.Fill}
        Using frm = Ospita(htm)
            ' With no page loaded yet, a toolbar press must complete without effect.
            Premi(htm, Function(b) b.ImageIndex = 80)
            Dim tab = CType(Trova(htm, "tabCtr"), TabControl)
            ' Switching to the raw tab before a page exists raises exactly one MessageBox. The
            ' error text must not end up in Testo, which stays Nothing.
            Assert.Equal(1, MessageBoxAperti(Sub() tab.SelectedIndex = 1))
            Assert.Null(htm.Testo)
            tab.SelectedIndex = 0
            ' Going back to the first tab re-enables the raw box, which the failed switch had left
            ' in question.
            Assert.True(Trova(htm, "renvenixRtbHtm").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub TextBoxSinAbilitaIlPulsanteSoloConUnValore()
        Dim sin As New RENVENIXTextBoxSin
        Using frm = Ospita(sin)
            Dim btn = Trova(sin, "keySin")
            ' keySin stays disabled while EnableTb is False, and also when EnableTb is True with
            ' no text.
            sin.EnableTb = False
            Assert.False(btn.Enabled)
            sin.EnableTb = True
            Assert.False(btn.Enabled)
            sin.Testo = "Mario Rossi"
            ' EnableTb is set again after Testo is filled, and only then is the button checked as
            ' enabled.
            sin.EnableTb = True
            Assert.True(btn.Enabled)
        End Using
    End Sub


    <Fact>
    Public Sub ImmagineMostrataCopiataNellArchivioEdEliminata()
        ' A root folder named with a GUID keeps parallel runs apart. Only origine is created;
        ' archivio must be created by the archiving step.
        Dim radice = Path.Combine(Path.GetTempPath, "iss4-" & Guid.NewGuid.ToString("N"))
        Dim origine = Path.Combine(radice, "origine"), archivio = Path.Combine(radice, "archivio")
        Directory.CreateDirectory(origine)
        Using bmp As New Bitmap(40, 20)
            bmp.Save(Path.Combine(origine, "foto.png"))
        End Using
        Dim pic As New RENVENIXPictureBox
        Using frm = Ospita(pic)
            pic.pthDir = origine
            pic.nomFilImgTmp = "foto.png"
            Dim prima = CType(Trova(pic, "pbDat"), PictureBox).Image
            Assert.NotNull(prima)
            ' Riaperta, l'immagine di prima si libera.
            pic.nomFilImgTmp = "foto.png"
            Assert.Throws(Of ArgumentException)(Function() prima.Width)
            Assert.Equal("foto.png", pic.Testo)
            ' Il chiamante archivia l'immagine mostrata in un'altra cartella.
            pic.pthDir = archivio
            ' Pointing pthDir at the archive and clearing pthFilImg makes CaricaImg copy the
            ' displayed file there and store the new full path.
            pic.pthFilImg = ""
            Assert.True(pic.CaricaImg())
            Assert.Equal(Path.Combine(archivio, "foto.png"), pic.pthFilImg)
            Assert.True(File.Exists(pic.pthFilImg))
            ' The delete key asks for confirmation. Answered with keyOk, it removes only the
            ' archive copy, leaves the source file in place and clears pthFilImg.
            Assert.Equal("Eliminare il file ?", Messaggio(AddressOf CType(Trova(pic, "keyNes"), Button).PerformClick))
            Assert.False(File.Exists(Path.Combine(archivio, "foto.png")))
            Assert.True(File.Exists(Path.Combine(origine, "foto.png")))
            Assert.Equal("", pic.pthFilImg)
        End Using
        ' Runs after the form's Using block ends, so the control and its image are disposed before
        ' the recursive delete.
        Directory.Delete(radice, True)
    End Sub

    <Fact>
    Public Sub ImmagineSenzaCartellaOIllegibile()
        Dim radice = Path.Combine(Path.GetTempPath, "iss4-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(radice)
        File.WriteAllText(Path.Combine(radice, "rotta.png"), "non sono un'immagine")
        Dim pic As New RENVENIXPictureBox
        Using frm = Ospita(pic)
            ' A full path given without pthDir is refused with a message asking for a valid path.
            Assert.Equal("Specificare un percorso valido", Messaggio(Sub() pic.nomFilImgTmp = Path.Combine(radice, "rotta.png")))
            pic.pthDir = radice
            ' A file that exists but cannot be decoded as an image shows labErr with the "no
            ' preview" text instead of failing.
            pic.nomFilImgTmp = "rotta.png"
            Assert.True(Trova(pic, "labErr").Visible)
            Assert.Equal("Anteprima non disponibile.", Trova(pic, "labErr").Text)
        End Using
        Directory.Delete(radice, True)
    End Sub


    <Fact>
    Public Sub ColoreSceltoNelDialogo()
        Dim col As New RENVENIXColDia
        Dim cambi As Integer = 0
        Using frm = Ospita(col)
            col.ColoreLab = Color.Red.ToArgb
            ' The handler is attached after the initial colour is set, so only changes made
            ' through the dialog are counted.
            AddHandler col.ColoreChanged, Sub(s, e) cambi += 1
            ' Cancel on the dialog (form type name DialogForm) leaves both the colour and the
            ' event count unchanged.
            Using tmr = RispondiA("DialogForm", "Cancel")
                CType(Trova(col, "keyOk"), Button).PerformClick()
            End Using
            Assert.Equal(0, cambi)
            Assert.Equal(Color.Red.ToArgb, col.ColoreLab)
            ' OK with no choice made stores black and raises ColoreChanged exactly once.
            Using tmr = RispondiA("DialogForm", "OK")
                CType(Trova(col, "keyOk"), Button).PerformClick()
            End Using
            Assert.Equal(1, cambi)
            Assert.Equal(Color.Black.ToArgb, col.ColoreLab)
        End Using
    End Sub

    <Fact>
    Public Sub GruppoDiOpzioniDaUnElenco()
        Dim gb As New RENVENIXGb With {.Width = 360, .Height = 100}
        Dim indici As New List(Of Integer)
        AddHandler gb.SelectIndex_Changed, Sub(i) indici.Add(i)
        Using frm = Ospita(gb)
            gb.Lines = {"Contanti", "Assegno"}
            ' Assigning a second list rebuilds the group with five radio buttons rather than
            ' adding them to the previous two. Neither assignment raises SelectIndex_Changed.
            gb.Lines = {"Contanti", "Assegno", "Bonifico", "Carta", "Ricevuta bancaria"}
            Assert.Equal(5, gb.Controls.Count)
            ' With five entries in a 360x100 box, the fourth option sits to the right of the
            ' first, so the layout uses more than one column.
            Assert.True(gb.Controls(3).Left > gb.Controls(0).Left)
            CType(gb.Controls(0), RadioButton).PerformClick()
            CType(gb.Controls(2), RadioButton).PerformClick()
            ' An index past the last option clears the selection. The event reports -1, and
            ' SelectIndex reads -1.
            gb.SelectIndex = 9
            Assert.Equal({0, 2, -1}, indici)
            Assert.Equal(-1, gb.SelectIndex)
        End Using
    End Sub

    <Fact>
    Public Sub DataNonSpuntataENull()
        Dim dtp As New RENVENIX.RENVENIXDateTimePicker With {.ShowCheckBox = True}
        Using frm = Ospita(dtp)
            dtp.Checked = False
            ' An unchecked picker yields DBNull.Value. Assigning a date checks the box, and
            ' assigning DBNull unchecks it.
            Assert.Equal(DBNull.Value, dtp.DBValue)
            dtp.DBValue = New Date(2024, 3, 5)
            Assert.True(dtp.Checked)
            Assert.Equal(New Date(2024, 3, 5), dtp.DBValue)
            dtp.DBValue = DBNull.Value
            Assert.False(dtp.Checked)
            Assert.Equal(DBNull.Value, dtp.DBValue)
        End Using
    End Sub

    <Fact>
    Public Sub PannelliDiArchivioEFile()
        Dim arc As New RENVENIXSctArc
        Dim fil As New RENVENIXSctFil, copia As New RENVENIXSctFil
        Using frm = Ospita(arc)
            arc.datCre = New Date(2024, 2, 3).ToShortDateString
            ' An empty creation date does not overwrite the earlier one, which reads back in long
            ' date form.
            arc.datCre = ""
            arc.Utente = "mrossi"
            Assert.Equal(New Date(2024, 2, 3).ToLongDateString, arc.datCre)
            ' With the creation date and user set, Stato reads "Archiviato".
            Assert.Equal("Archiviato", arc.Stato)
            ' The file properties are one '*'-separated string: name, folder, date, then time and
            ' size fields. Empty fields are kept as consecutive separators.
            fil.ProprietàFile = "offerta.doc*C:\documenti*" & New Date(2024, 3, 1).ToShortDateString & "*08:15**17:40**09:05*24576*Lettura"
            copia.ProprietàFile = fil.ProprietàFile
            Assert.Equal(fil.ProprietàFile, copia.ProprietàFile)
            ' The date is taken in short form and returned in long form. Copying the string to a
            ' second panel and reading it back gives the same text.
            Assert.StartsWith("offerta.doc*C:\documenti*" & New Date(2024, 3, 1).ToLongDateString & "*08:15*", copia.ProprietàFile)
        End Using
    End Sub


    <Fact>
    Public Sub PulsanteConIconaDelleRisorse()
        Dim btn As New RENVENIX.RENVENIXButtons.RENVENIXButton
        ' A resource icon loads at 16x16. Setting width and height rescales it, so 32 and 24 give
        ' a 32x24 image.
        btn.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Sav
        Assert.Equal(New Size(16, 16), btn.Image.Size)
        btn.LarghezzaImg = 32
        btn.AltezzaImg = 24
        Assert.Equal(New Size(32, 24), btn.Image.Size)
    End Sub

    <Fact>
    Public Sub MenuConIconeDisegnateDalTema()
        Dim mnu As New RENVENIXMnu
        Dim file As New RENVENIXMnuIte With {.Text = "File"}
        Dim apri As New RENVENIXMnuIte With {.Text = "Apri"}
        ' A solid red icon is easy to find in the drawn pixels.
        Dim icona As New Bitmap(16, 16)
        Using g = Graphics.FromImage(icona)
            g.Clear(Color.Red)
        End Using
        file.Icona = icona
        file.MenuItems.Add(apri)
        mnu.MenuItems.Add(file)
        ' ApplyTheme returns True and makes both the top item and its child owner-drawn.
        Assert.True(mnu.ApplyTheme())
        Assert.True(file.OwnerDraw And apri.OwnerDraw)
        Using frm As New Form With {.Menu = mnu}
            frm.Show()
            ' Il riquadro che il menu del form ha misurato per la voce, dove un clic la apre: icona e testo vi stanno dentro.
            Dim riquadro As Rectangle = CType(GetType(MenuItem).GetField("bounds", Interni).GetValue(file), Rectangle)
            Using bmp As New Bitmap(riquadro.Right + 60, riquadro.Bottom), g = Graphics.FromImage(bmp)
                g.Clear(Color.Lime)
                ' Draws the item into a lime bitmap using that rectangle, by invoking the
                ' protected OnDrawItem directly.
                Dim e As New DrawItemEventArgs(g, SystemFonts.MenuFont, riquadro, 0, DrawItemState.None)
                GetType(MenuItem).GetMethod("OnDrawItem", Interni).Invoke(file, {e})
                ' A point 8 pixels in from the left at mid-height must be red, which shows the
                ' icon is drawn inside the measured rectangle.
                Assert.Equal(Color.Red.ToArgb, bmp.GetPixel(riquadro.Left + 8, riquadro.Top + riquadro.Height \ 2).ToArgb)
                ' The 60 columns right of the rectangle must stay lime, which shows nothing,
                ' including the text, is drawn past the measured width.
                Assert.All(Enumerable.Range(riquadro.Right, 60), Sub(x) Assert.Equal(Color.Lime.ToArgb, bmp.GetPixel(x, riquadro.Top + riquadro.Height \ 2).ToArgb))
            End Using
        End Using
    End Sub
End Class
