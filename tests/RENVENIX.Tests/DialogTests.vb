Imports System.IO
Imports System.Windows.Forms
Imports RENVENIX.RENVENIXDialog
Imports Xunit

''' <summary>
''' Risponde OK a ogni messaggio che si apre (frmDia con tbMsg, MessageBox) e ne tiene i testi.
''' </summary>
Friend Class Messaggi
    Implements IDisposable
    Public ReadOnly Testi As New List(Of String)
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread through the message loop. It
    ''' therefore fires while a modal dialog's own loop is running. The 100 ms interval sets how
    ''' often open windows are checked.
    ''' </summary>
    Private ReadOnly tmr As New Timer With {.Interval = 100}

    ''' <summary>
    ''' Polling starts as soon as the object is built, so the Using block must wrap the code that
    ''' raises the messages.
    ''' </summary>
    Public Sub New()
        AddHandler tmr.Tick, AddressOf Rispondi
        tmr.Start()
    End Sub

    ''' <summary>
    ''' At most one window is answered per tick because of the Return statements. Two messages open
    ''' together are answered on two consecutive ticks, in the order they appear in OpenForms.
    ''' </summary>
    Private Sub Rispondi(ByVal sender As Object, ByVal e As EventArgs)
        ' The list is copied with ToList because clicking OK or calling Close changes
        ' Application.OpenForms while it is being enumerated.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            ' A frmDia counts as a message only if tbMsg is a direct child, since ContainsKey does
            ' not search nested controls. Other frmDia windows, such as the date or text ones, are
            ' left to the test's own responder.
            If f.Visible AndAlso TypeOf f Is frmDia AndAlso f.Controls.ContainsKey("tbMsg") Then
                Testi.Add(f.Controls("tbMsg").Text)
                CType(f.Controls("keyOk"), Button).PerformClick()
                Return
            ElseIf f.Visible AndAlso f.GetType.Name = "MessageBoxForm" Then
                Testi.Add(f.Text)
                f.Close()
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Disposing the timer stops the ticks, so no window opened later in the test is answered by
    ''' this object.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Dispose()
    End Sub
End Class

''' <summary>
''' xUnit runs tests in the same collection one after another. This matters because Messaggi and the
''' responders scan every open form and would otherwise catch another test's windows.
''' </summary>
<Collection("UI")>
Public Class DialogTests
    ''' <summary>
    ''' T is the form type to be answered. apri returns Object, so results are compared through
    ''' Assert.Equal as boxed values.
    ''' </summary>
    Private Function Risposta(Of T As Form)(ByVal pulsante As String, ByVal apri As Func(Of Object), Optional ByVal leggi As Action(Of T) = Nothing) As Object
        ' The responder is created before apri runs because apri usually blocks in ShowDialog
        ' until the window closes.
        Dim tmr = Rispondi(Of T)(pulsante, leggi)
        Try
            Return apri()
        Finally
            ' Disposing in Finally stops the responder even when apri throws, so it cannot press
            ' buttons in a later test.
            tmr.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' The cast throws InvalidCastException if the named control is not a RENVENIXTextBoxExt.
    ''' </summary>
    Private Function Testo(ByVal f As Control, ByVal nome As String) As BrasaRel.RENVENIXTextBoxExt
        Return CType(Trova(f, nome), BrasaRel.RENVENIXTextBoxExt)
    End Function

    ''' <summary>
    ''' The same button name gives a different result depending on the style. For example, keyOk
    ''' yields Retry under Msg_RetryCancel, and keyNO yields Ignore under Msg_AbortRetryIgnore.
    ''' </summary>
    <Theory>
    <InlineData(Dialog.StyPul.Msg_OnlyOk, "keyOk", DialogResult.OK)>
    <InlineData(Dialog.StyPul.Msg_YesNo, "keyNO", DialogResult.No)>
    <InlineData(Dialog.StyPul.Msg_YesNoCancel, "keyCan", DialogResult.Cancel)>
    <InlineData(Dialog.StyPul.Msg_RetryCancel, "keyOk", DialogResult.Retry)>
    <InlineData(Dialog.StyPul.Msg_AbortRetryIgnore, "keyNO", DialogResult.Ignore)>
    Public Sub MsgBoxRestituisceIlPulsantePremuto(ByVal stile As Dialog.StyPul, ByVal pulsante As String, ByVal atteso As DialogResult)
        ' vbCr splits the text so the message shows on two lines.
        Assert.Equal(atteso, Risposta(Of frmDia)(pulsante, Function() New Dialog().RENVENIXMsgBox("Riga uno" & vbCr & "Riga due", False, stile)))
    End Sub

    <Theory>
    <InlineData(1, "keyOk", DialogResult.Yes)>
    <InlineData(2, "keyNO", DialogResult.Retry)>
    <InlineData(3, "keyCan", DialogResult.Ignore)>
    Public Sub MsgBoxCustomRestituisceIlRisultatoDelPulsante(ByVal n As Integer, ByVal pulsante As String, ByVal atteso As DialogResult)
        ' Results are indexed by button position. With n = 3 and keyCan pressed, the expected
        ' value is risultati(2) = Ignore. With n = 2 and keyNO, it is risultati(1) = Retry.
        Dim risultati() As DialogResult = {DialogResult.Yes, DialogResult.Retry, DialogResult.Ignore}
        ' VB arrays take an upper bound, so pul(n - 1) holds exactly n buttons.
        Dim pul(n - 1) As frmDia.sctButDia
        For i As Integer = 0 To n - 1
            pul(i) = New frmDia.sctButDia With {.TestoButton = "P" & i, .DialogResult = risultati(i), .WidthButton = 90}
        Next
        Assert.Equal(atteso, Risposta(Of frmDia)(pulsante, Function() New Dialog().RENVENIXMsgBoxCustom("Scegliere", pul, "Prova", 400)))
    End Sub

    <Fact>
    Public Sub MsgBoxLoadAvanzaEChiudeAlMassimo()
        ' The progress box is reached through owner.OwnedForms(0), so an owner form must be shown
        ' first. RENVENIXMsgBoxLoad returns without blocking, which lets the test go on.
        Using owner As New Form
            owner.Show()
            Call New Dialog().RENVENIXMsgBoxLoad(owner, "Carico", 10, "Attendere")
            Dim box As frmDia = owner.OwnedForms(0)
            Assert.True(box.Visible)
            ' The ProgressBar kept in box.Tag must follow ValoreCorrentePb.
            box.ValoreCorrentePb = 4
            Assert.Equal(4, CType(box.Tag, ProgressBar).Value)
            ' Reaching the maximum passed in (10) must hide the box.
            box.ValoreCorrentePb = 10
            Assert.False(box.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub DiaDatEDiaTbRestituisconoIlValore()
        ' OK with the untouched picker returns today's date. Cancel returns Date.MinValue.
        Assert.Equal(Date.Today, Risposta(Of frmDia)("keyOk", Function() New Dialog().RENVENIXDiaDat("Data :", "Prova")))
        Assert.Equal(Date.MinValue, Risposta(Of frmDia)("keyCan", Function() New Dialog().RENVENIXDiaDat("Data :", "Prova")))
        ' The action replaces tbDat before OK, so the result is the new text rather than the
        ' initial "vecchio". Cancel then returns Nothing.
        Assert.Equal("nuovo", Risposta(Of frmDia)("keyOk", Function() New Dialog().RENVENIXDiaTb("Testo :", "Prova", "vecchio", False, BrasaRel.RENVENIXTextBoxExt.TipObj.TB_OnlyTouch, "Black"),
                                                  Sub(f) Trova(f, "tbDat").Text = "nuovo"))
        Assert.Null(Risposta(Of frmDia)("keyCan", Function() New Dialog().RENVENIXDiaTb("Testo :", "Prova", "vecchio", False, BrasaRel.RENVENIXTextBoxExt.TipObj.TB_OnlyTouch, "Black")))
    End Sub

    <Fact>
    Public Sub DiaCbSenzaChiaveHardwareNonHaScelte()
        Dim dat As New Glb.sctAccDat With {.DatPro = "PostgreSQL", .CnnStr = "Host=127.0.0.1;Database=postgres"}
        Dim ele As New Glb.sctFrmGstEdi With {.strSqlEle = "SELECT datname FROM pg_catalog.pg_database", .strNomTabReaEle = "pg_database"}
        ' OK here must return Nothing, because no choice is made in the combo box.
        Assert.Null(Risposta(Of frmDia)("keyOk", Function() New Dialog().RENVENIXDiaCb("Database :", "Prova", "datname", "datname", New DataSet, ele, dat, New Glb.sctDirUte)))
    End Sub

    ''' <summary>
    ''' Come l'utente: riempie la finestra e preme OK; poi, in un giro successivo e se la finestra è ancora
    ''' aperta, la riempie di nuovo e preme OK.
    ''' </summary>
    Private Function DueTentativi(ByVal apri As Func(Of Object), ByVal primo As Action(Of frmDia), ByVal secondo As Action(Of frmDia)) As Object
        ' poi holds the second responder. It exists only after the first OK click, which is why
        ' the Finally checks it for Nothing.
        Dim poi As Timer = Nothing
        Try
            ' "(nessuno)" names no control in these forms, so the first OK click is done by the
            ' action itself, after the fields are filled.
            Return Risposta(Of frmDia)("(nessuno)", apri, Sub(f)
                                                          primo(f)
                                                          CType(Trova(f, "keyOk"), Button).PerformClick()
                                                          ' The second responder starts only after the first
                                                          ' click. It therefore cannot fill the fields before
                                                          ' the first attempt has been validated.
                                                          poi = Rispondi(Of frmDia)("keyOk", secondo)
                                                      End Sub)
        Finally
            If poi IsNot Nothing Then poi.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Prima la password sbagliata: il messaggio e la finestra resta aperta; poi quella giusta dà True.
    ''' </summary>
    <Fact>
    Public Sub InsPwdAccettaSoloUtenteEPasswordGiusti()
        ' Messaggi answers the error shown after the wrong first attempt. Without it, the
        ' validation message would stay open and block the dialog.
        Using msg As New Messaggi
            Assert.True(DueTentativi(Function() New Dialog().RENVENIXInsPwd("mario", "rossi", "Black"),
                                     Sub(f)
                                         Testo(f, "tbUte").Testo = "mario"
                                         Testo(f, "tbPwd").Testo = "rosso"
                                     End Sub,
                                     Sub(f) Testo(f, "tbPwd").Testo = "rossi"))
            ' Exactly one message is expected: the second, correct attempt must raise none.
            Assert.Equal({"Nome utente o password errati"}, msg.Testi)
        End Using
    End Sub

    ''' <summary>
    ''' OK si abilita solo con la vecchia password giusta; una conferma diversa dà il messaggio e la finestra
    ''' resta aperta; con la conferma uguale torna la nuova password.
    ''' </summary>
    <Fact>
    Public Sub CngPwdChiedeLaVecchiaEUnaConfermaUguale()
        ' abilitato records keyOk.Enabled after each old-password entry. It is checked after the
        ' Using block because the first attempt fills it.
        Dim abilitato As New List(Of Boolean)
        Using msg As New Messaggi
            Assert.Equal("nuova1", DueTentativi(Function() New Dialog().RENVENIXCngPwd("Cambio", "rossi", "Black"),
                                                Sub(f)
                                                    Testo(f, "nOldPwd").Testo = "rosso"
                                                    abilitato.Add(Trova(f, "keyOk").Enabled)
                                                    Testo(f, "nOldPwd").Testo = "rossi"
                                                    abilitato.Add(Trova(f, "keyOk").Enabled)
                                                    Testo(f, "nNewPwd").Testo = "nuova1"
                                                    ' A confirmation that differs from the new password
                                                    ' makes the first OK show the message and keep the
                                                    ' window open.
                                                    Testo(f, "nConPwd").Testo = "nuova2"
                                                End Sub,
                                                Sub(f) Testo(f, "nConPwd").Testo = "nuova1"))
            Assert.Equal({"La conferma della password non è esatta"}, msg.Testi)
        End Using
        ' OK is disabled with the wrong old password and enabled with the right one.
        Assert.Equal({False, True}, abilitato)
    End Sub

    ''' <summary>
    ''' Sorgente e destinazione diverse: frmGstFil mostra le date di modifica e decide.
    ''' </summary>
    <Theory>
    <InlineData("KeySos", True, "nuovo")>
    <InlineData("KeyManVec", True, "vecchio")>
    <InlineData("keyAnn", False, "vecchio")>
    Public Sub CopyConFileDiversoFaDecidereFrmGstFil(ByVal pulsante As String, ByVal atteso As Boolean, ByVal contenuto As String)
        ' A unique temporary folder keeps repeated or overlapping runs from sharing files.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "iss3copy" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        Dim sor As String = Path.Combine(dir, "a.txt"), des As String = Path.Combine(dir, "b.txt")
        File.WriteAllText(sor, "nuovo")
        File.WriteAllText(des, "vecchio")
        ' Only the modification times differ, because the access times are set to one value. So
        ' tbUltModSor must be highlighted and tbUltAccSor not, giving {True, False}.
        File.SetLastWriteTime(des, Date.Now.AddDays(-1))
        File.SetLastAccessTime(sor, #1/2/2020#)
        File.SetLastAccessTime(des, #1/2/2020#)
        ' attesa is formatted by CStr in the current culture, the same way the form's tbUltModDes
        ' text is compared.
        Dim attesa As String = CStr(File.GetLastWriteTime(des)), modifica As String = Nothing, evidenziate As Boolean()
        Using msg As New Messaggi
            Dim ris = Risposta(Of frmGstFil)(pulsante, Function() New Dialog().RENVENIXCopy(sor, des, "Copia", False),
                                             Sub(f)
                                                 modifica = Trova(f, "tbUltModDes").Text
                                                 evidenziate = {Trova(f, "tbUltModSor").BackColor = Drawing.Color.LightCyan, Trova(f, "tbUltAccSor").BackColor = Drawing.Color.LightCyan}
                                                 ' keyCfr compares the two files. Its "contents
                                                 ' differ" message is answered by Messaggi and ends
                                                 ' up in msg.Testi(0).
                                                 CType(Trova(f, "keyCfr"), Button).PerformClick()
                                             End Sub)
            ' KeySos returns True and overwrites with "nuovo". KeyManVec returns True but keeps
            ' "vecchio". keyAnn returns False and leaves the file unchanged.
            Assert.Equal(atteso, ris)
            Assert.Equal("Il contenuto dei due file è diverso.", msg.Testi(0))
        End Using
        Assert.Equal(attesa, modifica)
        Assert.Equal({True, False}, evidenziate)
        Assert.Equal(contenuto, File.ReadAllText(des))
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub CopySenzaSorgenteRifiutaESenzaDestinazioneCopia()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "iss3copy" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        Dim sor As String = Path.Combine(dir, "a.txt"), des As String = Path.Combine(dir, "b.txt")
        Using msg As New Messaggi
            ' With no source, RENVENIXCopy returns False and reports it. Once the source exists
            ' and the destination does not, it copies without asking and returns True.
            Assert.False(New Dialog().RENVENIXCopy(sor, des, "Copia", False))
            File.WriteAllText(sor, "dati")
            Assert.True(New Dialog().RENVENIXCopy(sor, des, "Copia", False))
            Assert.StartsWith("Impossibile trovare il file", msg.Testi(0))
            Assert.StartsWith("File copiato in", msg.Testi(1))
        End Using
        Assert.Equal("dati", File.ReadAllText(des))
        Directory.Delete(dir, True)
    End Sub

    ''' <summary>
    ''' Sequenze di tasti della calcolatrice e il risultato sul display (sotto LANG=it_IT.UTF-8: virgola decimale).
    ''' </summary>
    <Theory>
    <InlineData("2 + 3 x 4 =", "20")>
    <InlineData("0 - 5 =", "-5")>
    <InlineData("2 ^ 1 0 =", "1024")>
    <InlineData("9 sqrt", "3")>
    <InlineData("4 1/x", "0,25")>
    <InlineData("1 , 5 + 1 =", "2,5")>
    <InlineData("8 / 2 = 0 + 7 =", "7")>
    <InlineData("5 M+ C MR", "5")>
    Public Sub CalcolatriceEsegueLeOperazioni(ByVal tasti As String, ByVal atteso As String)
        Using calc As New RenvenixCalc
            ' The form is shown so its buttons exist and respond to PerformClick.
            calc.Show()
            Dim nomi As New Dictionary(Of String, Button) From {
                {"+", calc.btn_Operator_Add}, {"-", calc.btn_Operator_Subt}, {"x", calc.btn_Operator_Multi}, {"/", calc.btn_Operator_div},
                {"=", calc.btnCalculate}, {"^", calc.btnPow}, {"sqrt", calc.btnSqrt}, {"1/x", calc.btnInverse}, {",", calc.btnNumPeriod},
                {"M+", calc.btnMemoryPlus}, {"MR", calc.btnMemoryRecall}, {"C", calc.btnCLR}}
            ' Tokens are separated by spaces. Operators and functions come from the dictionary;
            ' any other token is a digit pressed as btn_Num_<digit>.
            For Each t As String In tasti.Split(" "c)
                ' Operators apply left to right, so "2 + 3 x 4 =" gives (2 + 3) × 4 = 20. In "2 ^
                ' 1 0 =", the 10 is typed as two digits, giving 2^10 = 1024. In "8 / 2 = 0 + 7 =",
                ' the digit after = starts a new number, so the result is 0 + 7 = 7.
                If nomi.ContainsKey(t) Then nomi(t).PerformClick() Else CType(Trova(calc, "btn_Num_" & t), Button).PerformClick()
            Next
            Assert.Equal(atteso, calc.testoTb)
        End Using
    End Sub

    <Fact>
    Public Sub EdiRtfRestituisceIlTestoFormattato()
        ' The input RTF contains a bold group. The text returned after OK must still contain the
        ' \b control word.
        Using rtf As New frmEdiRtf With {.TestoRtf = "{\rtf1\ansi Testo {\b in grassetto}.\par}"}
            Assert.Equal(DialogResult.OK, Risposta(Of frmEdiRtf)("keyOk", Function() rtf.ShowDialog()))
            Assert.Contains("\b in grassetto", rtf.TestoRtf)
        End Using
    End Sub

    <Fact>
    Public Sub RegFinitaLaValutazioneToglieProva()
        Using reg As New RENVENIXDialog.frmReg
            ' With the evaluation period over, the Find search, which includes nested controls,
            ' must find no KeyPro. KeyOrd closes the form with DialogResult.Yes.
            reg.PeriodoValutazione = False
            Dim prova As Integer = -1
            Assert.Equal(DialogResult.Yes, Risposta(Of RENVENIXDialog.frmReg)("KeyOrd", Function() reg.ShowDialog(),
                                                                              Sub(f) prova = f.Controls.Find("KeyPro", True).Length))
            Assert.Equal(0, prova)
        End Using
    End Sub

    <Fact>
    Public Sub TastieraAltGrValeUnTastoEShiftLoRilascia()
        Using tas As New frmRENVENIXTas With {.Testo = "Ciao"}
            Dim tasti As New List(Of String)
            Dim res = Risposta(Of frmRENVENIXTas)("RenvenixButton1", Function() tas.ShowDialog(),
                                                 Sub(f)
                                                     CType(Trova(f, "keyAltGr"), Button).PerformClick()
                                                     tasti.Add(Trova(f, "keyOacc").Text)
                                                     CType(Trova(f, "keyOacc"), Button).PerformClick()
                                                     tasti.Add(Trova(f, "keyOacc").Text)
                                                     CType(Trova(f, "keyAltGr"), Button).PerformClick()
                                                     CType(Trova(f, "keyShft"), Button).PerformClick()
                                                     CType(Trova(f, "keyE"), Button).PerformClick()
                                                     tasti.Add(Trova(f, "keyOacc").Text)
                                                 End Sub)
            Assert.Equal({"@", "ò", "ç"}, tasti)
            ' RenvenixButton1 closes the keyboard with DialogResult.OK.
            Assert.Equal(DialogResult.OK, res)
        End Using
    End Sub

    ''' <summary>
    ''' Un nome cambiato dopo Calcola: OK restituisce il codice dei dati mostrati.
    ''' </summary>
    <Theory>
    <InlineData("Mario", "RSSMRA80A01F205X")>
    <InlineData("Luca", "RSSLCU80A01F205N")>
    Public Sub CalCodCalcolaIlCodiceFiscale(ByVal nomeDopoCalcola As String, ByVal atteso As String)
        Using msg As New Messaggi, cal As New frmCalCod
            Dim res = Risposta(Of frmCalCod)("keyOk", Function() cal.ShowDialog(),
                                            Sub(f)
                                                ' The first keyCal click with empty fields raises
                                                ' the single "Dati mancanti o non corretti !"
                                                ' message. The second click, with the fields filled,
                                                ' computes the code.
                                                CType(Trova(f, "keyCal"), Button).PerformClick()
                                                Testo(f, "ntbNom").Testo = "Mario"
                                                Testo(f, "ntbCog").Testo = "Rossi"
                                                CType(Trova(f, "dtp"), DateTimePicker).Value = #1/1/1980#
                                                Trova(f, "cbSes").Text = "Maschile"
                                                Testo(f, "ntbCap").Testo = "F205"
                                                CType(Trova(f, "keyCal"), Button).PerformClick()
                                                ' The name is changed after the calculation. For a
                                                ' different name, the expected code also differs, so
                                                ' OK uses the name shown at that moment.
                                                Testo(f, "ntbNom").Testo = nomeDopoCalcola
                                            End Sub)
            Assert.Equal(DialogResult.OK, res)
            Assert.Equal({"Dati mancanti o non corretti !"}, msg.Testi)
            Assert.Equal({atteso, nomeDopoCalcola}, {cal.CodiceFiscale, cal.Nome})
            ' Choosing "Maschile" in cbSes must give Sesso "M".
            Assert.Equal("M", cal.Sesso)
        End Using
    End Sub

    ''' <summary>
    ''' Qui non c'è un dominio WinNT: il Load lo dice con un messaggio e lascia l'elenco vuoto; OK senza scelta avvisa.
    ''' </summary>
    <Fact>
    Public Sub PthStzSenzaDominiAvvisaENonSiBlocca()
        Using msg As New Messaggi, stz As New frmPthStz
            ' Two messages are expected, one from Load and one from OK with nothing selected. The
            ' result is still OK and selectedStz stays empty.
            Assert.Equal(DialogResult.OK, Risposta(Of frmPthStz)("keyOk", Function() stz.ShowDialog()))
            Assert.Equal("", stz.selectedStz)
            Assert.Equal(2, msg.Testi.Count)
            Assert.Equal("Selezionare una stazione.", msg.Testi(1))
        End Using
    End Sub

    <Fact>
    Public Sub FaxVaNellUscitaConNumeroEDestinatario()
        ' The output file is passed through RENVENIX_FAX_OUTBOX. The Finally clears the variable
        ' and deletes the file.
        Dim uscita As String = Path.Combine(Path.GetTempPath(), "iss3fax" & Guid.NewGuid.ToString("N") & ".txt")
        Environment.SetEnvironmentVariable("RENVENIX_FAX_OUTBOX", uscita)
        Try
            Using msg As New Messaggi
                ' With an empty sender, OK only shows "Riempire tutti i campi". Only the second
                ' pass writes, so the file must hold exactly one line.
                For Each mittente As String In {"", "Ufficio vendite"}
                    Using fax As New frmFax With {.NumeroFax = "0212345678"}
                        Risposta(Of frmFax)("keyOk", Function() fax.ShowDialog(),
                                            Sub(f)
                                                Testo(f, "ntbTitDoc").Testo = "Offerta"
                                                Testo(f, "ntbPthFil").Testo = "/tmp/offerta.pdf"
                                                Testo(f, "ntbMit").Testo = mittente
                                                Testo(f, "ntbNomVis").Testo = "Mario Rossi"
                                                CType(Trova(f, "chkLoc"), CheckBox).Checked = True
                                            End Sub)
                    End Using
                Next
                Assert.Equal({"Riempire tutti i campi"}, msg.Testi)
            End Using
            ' The fields are separated by tabs: title, number and recipient joined by a space,
            ' sender, title, path.
            Assert.Equal({"Offerta" & vbTab & "0212345678 Mario Rossi" & vbTab & "Ufficio vendite" & vbTab & "Offerta" & vbTab & "/tmp/offerta.pdf"}, File.ReadAllLines(uscita))
        Finally
            Environment.SetEnvironmentVariable("RENVENIX_FAX_OUTBOX", Nothing)
            File.Delete(uscita)
        End Try
    End Sub

    ''' <summary>
    ''' frmTel manda il numero al server del modem e si chiude; la risposta arriva al tick del timer,
    ''' sul thread dell'interfaccia, e apre la finestra "Chiamata in corso...", anche quando il server
    ''' dice prima "Connesso" e solo più tardi "Chiamata in corso".
    ''' </summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub TelComponeIlNumeroEMostraLaChiamata(ByVal connessoPrima As Boolean)
        Dim modem As New ModemServer.ServerModem
        ' When connessoPrima is set, the call goes to the local listener instead of ServerModem.
        ' That is why modem.Numeri is checked only in the other case.
        Dim porta As Integer = If(connessoPrima, ModemConnessoPrima(), modem.Porta)
        Dim contesto = Threading.SynchronizationContext.Current
        ' Il contesto di un programma WinForms, che xunit sostituisce con il proprio.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
        Try
            Using tel As New frmTel With {.NumeroTel = "0212345678"}
                Risposta(Of frmTel)("keyOk", Function() tel.ShowDialog(),
                                    Sub(f)
                                        Testo(f, "ntbSrv").Testo = "127.0.0.1"
                                        Testo(f, "ntbpor").Testo = CStr(porta)
                                    End Sub)
                Dim chiamata As Form = Nothing
                ' The loop pumps messages with DoEvents for up to 10 seconds so the UI timer can
                ' tick. The second reply, sent 5 seconds after the first, falls within that
                ' window.
                Dim fine As Date = Date.Now.AddSeconds(10)
                Do While chiamata Is Nothing AndAlso Date.Now < fine
                    Application.DoEvents()
                    Threading.Thread.Sleep(50)
                    chiamata = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Text = "Chiamata in corso...")
                Loop
                Assert.NotNull(chiamata)
                ' Creata sul thread dell'interfaccia, che la disegna: da un thread del timer resterebbe nera.
                Assert.False(chiamata.InvokeRequired)
                chiamata.Close()
            End Using
            If Not connessoPrima Then Assert.Equal({"0212345678"}, modem.Numeri)
        Finally
            ' The previous context is put back so that later xUnit tests run under their own one.
            Threading.SynchronizationContext.SetSynchronizationContext(contesto)
            modem.Ferma()
        End Try
    End Sub

    ''' <summary>Un server su questa macchina che risponde "Connesso" e, 5 secondi dopo, "Chiamata in corso".</summary>
    Private Shared Function ModemConnessoPrima() As Integer
        ' Port 0 lets the system choose a free port, which is read from LocalEndpoint after Start.
        Dim ascolto As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        ascolto.Start()
        ' The work runs in the background so the port can be returned at once. It accepts one
        ' client and sends each UTF-8 text followed by a 5 s pause. An IOException from a closed
        ' client is ignored, and Stop releases the port.
        Threading.Tasks.Task.Run(Sub()
                                     Try
                                         Using cli = ascolto.AcceptTcpClient()
                                             For Each m As String In {"Connesso", "Chiamata in corso"}
                                                 Dim b() As Byte = Text.Encoding.UTF8.GetBytes(m)
                                                 cli.GetStream().Write(b, 0, b.Length)
                                                 Threading.Thread.Sleep(5000)
                                             Next
                                         End Using
                                     Catch ex As IOException
                                     End Try
                                     ascolto.Stop()
                                 End Sub)
        Return CType(ascolto.LocalEndpoint, Net.IPEndPoint).Port
    End Function

    <Fact>
    Public Sub LoaderSiApre()
        Using lo As New BrasaRel.frmLoader
            ' Show runs the form's loading; the caption is then checked.
            lo.Show()
            Assert.Equal("Caricamento in corso...", lo.Text)
        End Using
    End Sub
End Class
