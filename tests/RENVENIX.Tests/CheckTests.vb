Imports System.IO
Imports RENVENIX.RENVENIXRisorse
Imports Xunit
Imports Tipo = RENVENIX.RENVENIXType.Type

''' <summary>
''' Le verifiche (codice fiscale, IP, partita IVA), le conversioni di RENVENIXType, Stat e le risorse.
''' Nella raccolta UI perché VerificaIp e ScegliRisorse aprono messaggi.
''' </summary>
<Collection("UI")>
Public Class CheckTests

    ''' <summary>
    ''' CodiceFiscale calcola il codice, ControllaCodiceFiscale lo accetta e ne ricava comune, data e sesso.
    ''' </summary>
    <Theory>
    <InlineData("Rossi", "Mario", "1980-01-01", "M", "F205", "RSSMRA80A01F205X", "01/01/1980")>
    <InlineData("Fo", "Dario", "2003-03-24", "M", "E463", "FOXDRA03C24E463F", "24/03/2003")>
    <InlineData("Bianchi", "Francesca", "1985-12-14", "F", "H501", "BNCFNC85T54H501N", "14/12/1985")>
    <InlineData("Rossi", "Luca", "2010-05-12", "M", "F205", "RSSLCU10E12F205I", "12/05/2010")>
    Public Sub CodiceFiscaleCalcolatoEAccettato(ByVal cognome As String, ByVal nome As String, ByVal nascita As String, ByVal sesso As String, ByVal cap As String,
                                               ByVal atteso As String, ByVal data As String)
        ' The constructor takes the comune code before the sex, while calcolaCF takes the sex
        ' before the code. The same five values go to both.
        Dim cf As String = New CodiceFiscale(cognome, nome, Date.Parse(nascita), cap, sesso).calcolaCF(cognome, nome, Date.Parse(nascita), sesso, cap)
        Assert.Equal(atteso, cf)
        Dim capLetto As String = "", dataLetta As String = "", sessoLetto As String = ""
        ' ControllaCodiceFiscale returns "valido" and writes comune, date (as dd/MM/yyyy) and sex
        ' into the three variables. The Bianchi row shows day 54 in the code read back as day 14
        ' with sex F, which is the plus-40 rule for women.
        Assert.Equal("valido", New VerificaDati().ControllaCodiceFiscale(cf, capLetto, dataLetta, sessoLetto))
        Assert.Equal({cap, data, sesso}, {capLetto, dataLetta, sessoLetto})
    End Sub

    ''' <summary>
    ''' Each bad code breaks one position of a valid one, and the message names the position that
    ''' fails. The last row changes only the check letter, so its message also gives the right
    ''' letter, X.
    ''' </summary>
    <Theory>
    <InlineData("RSSMRA80A01F205", "Non sono 16 caratteri")>
    <InlineData("rssmra80a01f205x", "Il 1° carattere non è una lettera")>
    <InlineData("RSSMRA8XA01F205X", "L'8° carattere non è un numero")>
    <InlineData("RSSMRA80Z01F205X", "Il 9° carattere non è un codice del mese valido")>
    <InlineData("RSSMRA80A35F205X", "Il 10° e l' 11° carattere non sono un giorno valido")>
    <InlineData("RSSMRA80A01F205Y", "Il 16° carattere non è un codice di controllo valido" & vbCr & "dovrebbe essere -X-")>
    Public Sub CodiceFiscaleErratoDiceDove(ByVal codice As String, ByVal atteso As String)
        ' The three outputs are passed as literals, so whatever the method writes back to them is
        ' discarded.
        Assert.Equal(atteso, New VerificaDati().ControllaCodiceFiscale(codice, "", "", ""))
    End Sub

    <Theory>
    <InlineData("192.168.1.10", True, 0)>
    <InlineData("256.1.1.1", False, 1)>
    <InlineData("10.1.2", False, 1)>
    Public Sub VerificaIpVuoleQuattroPartiValide(ByVal ip As String, ByVal atteso As Boolean, ByVal messaggi As Integer)
        Using msg As New Messaggi
            Assert.Equal(atteso, New VerificaDati().VerificaIp(ip))
            Assert.Equal(messaggi, msg.Testi.Count)
        End Using
    End Sub

    <Theory>
    <InlineData("12345670017", True)>
    <InlineData("12345670018", False)>
    <InlineData("IT12345670017", True)>
    <InlineData("12345678903", False)>
    <InlineData("00000000000", False)>
    <InlineData("1234567001A", False)>
    <InlineData(Nothing, False)>
    Public Sub PartitaIvaControllaCifraEProvincia(ByVal piva As String, ByVal atteso As Boolean)
        ' Worked check digit for 1234567001: the odd places give 1+3+5+7+0 = 16, and the even
        ' places doubled give 4, 8, 12→3, 0, 2, summing to 17. The total is 33, so the digit is 10
        ' − 3 = 7. "12345678903" has a correct check digit but office code 890, and "00000000000"
        ' has code 000, so both must be refused on the province part. Nothing is refused rather
        ' than thrown.
        Assert.Equal(atteso, New VerificaDati().VerificaPartitaIva(piva))
    End Sub

    <Fact>
    Public Sub ConversioniTrattanoNullEVuoto()
        ' Empty text reads as 0, but non-numeric text throws InvalidCastException, as CInt does.
        ' The DB helpers turn DBNull into False, 0 and Nothing, and DBitoi also accepts a Long.
        Assert.Equal(0, Tipo.Atoi(""))
        Assert.Equal(12, Tipo.Atoi("12"))
        Assert.Throws(Of InvalidCastException)(Function() Tipo.Atoi("dodici"))
        Assert.Null(Tipo.AtoDBa(""))
        Assert.False(Tipo.DBbtob(DBNull.Value))
        Assert.True(Tipo.DBbtob(True))
        Assert.Equal(0, Tipo.DBitoi(DBNull.Value))
        Assert.Equal(7, Tipo.DBitoi(7L))
        Assert.Null(Tipo.DBatoa(DBNull.Value))
        Assert.Equal("x", Tipo.DBatoa("x"))
    End Sub

    <Theory>
    <InlineData("42", "System.Int32", True)>
    <InlineData("dodici", "System.Int32", False)>
    <InlineData("3000000000", "System.Int32", False)>
    <InlineData("3000000000", "System.Int64", True)>
    <InlineData("vero", "System.Boolean", False)>
    <InlineData("2024-05-01", "System.DateTime", True)>
    <InlineData("1", "System.Decimal", False)>
    Public Sub ValTipDiceSeIlTestoStaNelTipo(ByVal val As String, ByVal tip As String, ByVal atteso As Boolean)
        ' "3000000000" is over Int32's 2147483647 but fits in Int64. Decimal is expected to give
        ' False even for "1".
        Assert.Equal(atteso, Tipo.ValTip(val, tip))
    End Sub

    <Theory>
    <InlineData(Nothing, "System.Int32", "System.Int32")>
    <InlineData("System.Int32", "System.Int64", "System.Int64")>
    <InlineData("System.Int64", "System.Single", "System.Double")>
    <InlineData("System.Single", "System.Int32", "System.Single")>
    <InlineData("System.Boolean", "System.Int32", "System.String")>
    <InlineData("System.DateTime", "System.Double", "System.String")>
    <InlineData("System.Int16", "System.Int32", Nothing)>
    Public Sub DetTipCmpUnisceITipi(ByVal vecchio As String, ByVal nuovo As String, ByVal atteso As String)
        ' Worked merges: with no old type the new one is taken, and Int32 widens to Int64. Int64
        ' with Single goes to Double, while Single absorbs Int32. Boolean or DateTime mixed with a
        ' number falls back to String, and Int16 with Int32 gives Nothing.
        Dim ris As System.Type = Tipo.DetTipCmp(If(vecchio Is Nothing, Nothing, System.Type.GetType(vecchio)), System.Type.GetType(nuovo))
        Assert.Equal(atteso, If(ris Is Nothing, Nothing, ris.FullName))
    End Sub

    <Theory>
    <InlineData("System.Int16", "INTEGER")>
    <InlineData("System.Int64", "BIGINT")>
    <InlineData("System.Double", "DOUBLE PRECISION")>
    <InlineData("System.DateTime", "DATE")>
    <InlineData("System.Decimal", "TEXT")>
    Public Sub GetPGTypDaIlTipoDiColonna(ByVal tip As String, ByVal atteso As String)
        ' Int16 gets INTEGER rather than a smaller type, and Decimal falls back to TEXT.
        Assert.Equal(atteso, Tipo.getPGTyp(System.Type.GetType(tip)))
    End Sub

    ''' <summary>
    ''' I tempi sono secondi totali con tre cifre di millesimi: 65 s restano 65, non i 5 dei secondi del minuto.
    ''' </summary>
    <Fact>
    Public Sub StatScriveITempiConIMinuti()
        ' A GUID in the name gives each run its own log, which is deleted once read.
        Dim log As String = Path.Combine(Path.GetTempPath(), "iss3stat" & Guid.NewGuid.ToString("N") & ".log")
        Dim sta As New RENVENIXStat.Stat(log)
        sta.Avvia("Prova")
        sta.Parziale("Passo")
        ' Moves the private start time 65 seconds back through reflection, so Ferma measures 65 s
        ' without waiting. Parziale was taken before the move, so that step reads 0.xxx.
        GetType(RENVENIXStat.Stat).GetField("inizio", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(sta, Now.AddSeconds(-65))
        sta.Ferma("Prova")
        Dim righe() As String = File.ReadAllLines(log)
        File.Delete(log)
        Assert.Equal("Prova", righe(0))
        ' Each time line ends in "sec" followed by a trailing space, which the patterns require.
        Assert.Matches("^Passo: 0\.\d{3}sec $", righe(1))
        Assert.Matches("^Totale Prova: 65\.\d{3}sec $", righe(2))
    End Sub

    ''' <summary>
    ''' Ogni TipoIco ha la sua immagine nelle risorse (un nome mancante apre un messaggio); img.dat e icons.dat si leggono.
    ''' </summary>
    <Fact>
    Public Sub RisorseTrovanoOgniImmagine()
        Dim ris As New ScegliRisorse
        Using msg As New Messaggi
            For Each ico As ScegliRisorse.TipoIco In [Enum].GetValues(GetType(ScegliRisorse.TipoIco))
                ' Nul is the only value skipped. A missing image would put a message into
                ' msg.Testi.
                If ico <> ScegliRisorse.TipoIco.Nul Then Assert.NotNull(ris.scegliIcona(ico, , 16, 16))
            Next
            Assert.Empty(msg.Testi)
        End Using
        Assert.NotNull(ris.scegliImg(ScegliRisorse.TipoImg.Bckgnd))
        ' icons.dat si legge anche mentre un altro lettore lo tiene aperto in sola lettura.
        Using lettore As New FileStream(Path.Combine(Application.StartupPath, "icons.dat"), FileMode.Open, FileAccess.Read, FileShare.Read)
            Assert.NotNull(ris.scegliIco_2(ScegliRisorse.TipoIco.Inf))
            ' The overlay's width must be 24, the first size given, not 16.
            Assert.Equal(24, ris.scegliIcoSovrapp(ScegliRisorse.TipoIco.Img, ScegliRisorse.TipoIco.Inf, 24, 16).Width)
        End Using
        Assert.Equal(13, ris.caricaIlGstRec().Images.Count)
    End Sub
End Class
