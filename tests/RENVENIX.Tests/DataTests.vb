Imports System.Windows.Forms
Imports Npgsql
Imports RENVENIX.BrasaRel
Imports RENVENIX.Glb
Imports Renvenix.Dat
Imports Xunit

''' <summary>
''' Righe di prova nel database dei test (RENVENIX_PG_HOST, _USER, _PASSWORD, _DB; predefiniti
''' 127.0.0.1, postgres, postgres, renvenix), dove .ci/run ha caricato Dat/schema.sql. Le righe
''' e le tabelle dei test cominciano con t5 e si tolgono alla fine.
''' </summary>
Public Class DatiProva
    Implements IDisposable

    ''' <summary>
    ''' Holds only the host and database, with no credentials: Esegui adds the user and password
    ''' itself, while Acc.CnnStr keeps this string unchanged. Shared fields are initialised in the
    ''' order written, so Server must stay above Acc, whose Accesso reads it.
    ''' </summary>
    Private Shared ReadOnly Server As String = "Host=" & Impostazione("HOST", "127.0.0.1") & ";Database=" & Impostazione("DB", "renvenix") & ";"
    Public Shared ReadOnly Acc As sctAccDat = Accesso()
    ''' <summary>
    ''' Has no WHERE and no ORDER BY, so callers append either; the t5righe configuration row adds
    ''' the ord, idkey ordering.
    ''' </summary>
    Public Const SqlEle As String = "SELECT t5righe.idkey, t5righe.ord, t5righe.articolo, t5righe.qta FROM ""public"".t5righe"

    Private Shared Function Impostazione(ByVal nome As String, ByVal predefinito As String) As String
        ' An unset variable gives Nothing and falls back to the default, whereas a variable set to
        ' an empty string stays empty.
        Return If(Environment.GetEnvironmentVariable("RENVENIX_PG_" & nome), predefinito)
    End Function

    ''' <summary>
    ''' NomDb holds the schema name "public", and NomTabOpzCnf names opzcnf, the table the fixture
    ''' fills with configuration rows.
    ''' </summary>
    Private Shared Function Accesso() As sctAccDat
        Dim a As New sctAccDat
        a.DatPro = "PostgreSQL"
        a.NomUte = Impostazione("USER", "postgres")
        a.PasUte = Impostazione("PASSWORD", "postgres")
        a.CnnStr = Server
        a.NomDb = "public"
        a.NomTabOpzCnf = "opzcnf"
        Return a
    End Function

    Public Shared Sub Esegui(ByVal sql As String, ParamArray ByVal valori() As Object)
        Using cnn As New NpgsqlConnection(Server & "Username=" & Acc.NomUte & ";Password=" & Acc.PasUte), cmd As New NpgsqlCommand(sql, cnn)
            For i As Integer = 0 To valori.Length - 1
                cmd.Parameters.AddWithValue("p" & i, If(valori(i), DBNull.Value))
            Next
            cnn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Function Leggi(ByVal sql As String) As DataTable
        Dim dw As DBWrapper = DBWrapper.GetADONETWrapper(Acc.DatPro)
        dw.ConnectionString = Acc.CnnStr
        ' Here the third GetDataSet argument is False. With True, as
        ' DBWrapperScriveLeggeERigaVuotaInFondo shows, one empty row is added at the end. The
        ' fourth argument, True, makes errors throw.
        Dim tab As DataTable = dw.GetDataSet(sql, "t", False, True).Tables(0)
        dw.Disconnect()
        Return tab
    End Function

    Private Shared Sub Pulisci()
        ' Runs first in New and again in Dispose, so leftovers from an interrupted run are removed
        ' before the rows are made. Dropping t5altro with CASCADE also removes its copy of opzcnf.
        Esegui("DROP SCHEMA IF EXISTS t5altro CASCADE")
        Esegui("DROP TABLE IF EXISTS t5righe")
        Esegui("DROP TABLE IF EXISTS t5date")
        Esegui("DELETE FROM opzcnf WHERE tabgen LIKE 't5%'")
        Esegui("DELETE FROM tabcnfcmpele WHERE rifopzcnftabgenele LIKE 't5%'")
        Esegui("DELETE FROM opzprgsui WHERE nomdb LIKE 't5%'")
    End Sub

    ''' <summary>
    ''' xUnit builds this class fixture once for DataTests and disposes it after the last test.
    ''' Every test therefore shares the same rows, and a change one test makes is seen by the tests
    ''' after it.
    ''' </summary>
    Public Sub New()
        Pulisci()
        Esegui("CREATE TABLE t5righe (idkey serial PRIMARY KEY, idpad integer, ord integer, articolo text, qta integer)")
        ' Each entry is idpad, ord and articolo, with "-" standing for a NULL parent. Parent 1
        ' gets Vite, Dado and Rondella (ord 1–3), Bullone and Staffa have no parent, and parent 2
        ' gets Tassello. Serial keys 1 to 6 follow this order, and qta is 10 on every row.
        For Each r As String() In {"1 1 Vite", "1 2 Dado", "1 3 Rondella", "- 1 Bullone", "- 2 Staffa", "2 1 Tassello"}.Select(Function(x) x.Split(" "c))
            ' CObj makes the If expression typed Object. With an Integer branch, Nothing would
            ' turn into 0 instead of reaching Esegui as NULL.
            Esegui("INSERT INTO t5righe (idpad, ord, articolo, qta) VALUES (@p0, @p1, @p2, 10)", If(r(0) = "-", Nothing, CObj(CInt(r(0)))), CInt(r(1)), r(2))
        Next
        ' {0} is the schema that holds opzcnf. @p1 fills both dbrif columns and @p2 both tabgen
        ' table names, and the result condition is left empty.
        Dim cnf As String = "INSERT INTO {0}.opzcnf (tabgen, dbrifele, dbrifsin, tabcnfcmpele, tabgenele, tabgensin, nomtabreaele, nomtabreasin, strsqlele, strsqlsin, strsqlres) VALUES (@p0, @p1, @p1, 'tabcnfcmpele', @p2, @p2, 't5righe', 't5righe', @p3, @p4, '')"
        ' The element query sorts by ord then idkey, so the configured list reads Vite, Bullone,
        ' Tassello (ord 1, keys 1, 4, 6), then Dado, Staffa, Rondella.
        Esegui(String.Format(cnf, "public"), "t5righe", "", "t5righe", SqlEle & " ORDER BY t5righe.ord, t5righe.idkey", "SELECT t5righe.idkey, t5righe.articolo FROM ""public"".t5righe")
        ' Each pair is a field and its control type. The label repeats the field name, and the
        ' width is 60.
        For Each c As String() In {"ord tbv", "articolo tb", "selected chk", "qta cb"}.Select(Function(x) x.Split(" "c))
            Esegui("INSERT INTO tabcnfcmpele VALUES ('t5righe', @p0, @p1, @p0, 60)", c(0), c(1))
        Next
        ' Rinvio: la configurazione di t5rinvio sta nel database t5altro (qui uno schema dello stesso server).
        Esegui(String.Format(cnf, "public"), "t5rinvio", "t5altro", "t5remoto", "", "")
        ' Records t5altro under the name t5, with the same provider and server, and opzcnf as its
        ' configuration table.
        Esegui("INSERT INTO opzprgsui (nom, nomdb, datpro, cnnstr, tabcnf) VALUES ('t5', 't5altro', @p0, @p1, 'opzcnf')", Acc.DatPro, Server)
        Esegui("CREATE SCHEMA t5altro")
        ' LIKE copies the column layout of the public table, so the same insert template fits both
        ' schemas.
        Esegui("CREATE TABLE t5altro.opzcnf (LIKE public.opzcnf)")
        Esegui(String.Format(cnf, "t5altro"), "t5remoto", "", "t5remoto", "SELECT remoto", "SELECT remoto sin")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Pulisci()
    End Sub
End Class

''' <summary>
''' Joins the UI collection so its forms never run alongside other UI tests; IClassFixture hands
''' every test the same DatiProva.
''' </summary>
<Collection("UI")>
Public Class DataTests
    Implements IClassFixture(Of DatiProva)

    Private ReadOnly Acc As sctAccDat = DatiProva.Acc

    Private Shared Sub Attendi(ByVal ms As Integer)
        ' Sleeps in 10 ms steps while pumping messages, so the shown forms can load, paint and run
        ' their timers during the wait. A plain Sleep would block them.
        Dim fine As Date = Now.AddMilliseconds(ms)
        Do While Now < fine
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' The access structures are set before sctParCmp, because the sctParCmpCaricaLeImpostazioni
    ''' test shows that assigning sctParCmp is followed by the loaded settings. The form is then
    ''' shown and given 100 ms.
    ''' </summary>
    Private Function Ospita(ByVal ctl As RENVENIXUserControl, ByVal tabgen As String) As Form
        Dim frm As New Form With {.Width = 500, .Height = 400}
        ctl.Dock = DockStyle.Fill
        ctl.sctAccDat = Acc
        ctl.sctAccDatRenvenixTls = Acc
        ctl.sctParCmp = New sctParCmp With {.strNomTabGen = tabgen, .dbRif = "public"}
        frm.Controls.Add(ctl)
        frm.Show()
        Attendi(100)
        Return frm
    End Function

    Private Function Articoli(ByVal tab As DataTable) As String
        ' CStr throws on a NULL articolo, so only tables without NULL names can be listed this
        ' way.
        Return String.Join(",", tab.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("articolo"))))
    End Function

    <Fact>
    Public Sub DBWrapperScriveLeggeERigaVuotaInFondo()
        Dim dw As DBWrapper = DBWrapper.GetADONETWrapper(Acc.DatPro)
        dw.ConnectionString = Acc.CnnStr
        ' This change to Staffa stays in the fixture for the tests that follow; none of them
        ' checks qta values.
        dw.ExecuteNonQuery("UPDATE ""public"".t5righe SET qta = 7 WHERE articolo = 'Staffa'")
        Dim rdr As IDataReader = dw.ExecuteReader("SELECT qta FROM ""public"".t5righe WHERE articolo = 'Staffa'")
        Assert.True(rdr.Read())
        Assert.Equal(7, CInt(rdr("qta")))
        rdr.Close()
        ' With the third argument True, the six rows come back with one empty row added last,
        ' hence 7 rows and a NULL at index 6.
        Dim tab As DataTable = dw.GetDataSet("SELECT articolo FROM ""public"".t5righe ORDER BY idkey", "r", True, True).Tables("r")
        dw.Disconnect()
        Assert.Equal(7, tab.Rows.Count)
        Assert.Equal("Vite", tab.Rows(0)("articolo"))
        Assert.True(IsDBNull(tab.Rows(6)("articolo")))
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub DBWrapperSuErroreRilanciaSoloSeRichiesto(ByVal rilancia As Boolean)
        Dim dw As DBWrapper = DBWrapper.GetADONETWrapper(Acc.DatPro)
        dw.ConnectionString = Acc.CnnStr
        Const sql As String = "SELECT nulla FROM ""public"".t5nessuna"
        ' With the rethrow flag, a missing table surfaces as an exception. Without it, the reader
        ' is Nothing and the data set still holds an empty table named x.
        If rilancia Then
            Assert.ThrowsAny(Of Exception)(Function() dw.ExecuteReader(sql, True))
            Assert.ThrowsAny(Of Exception)(Function() dw.GetDataSet(sql, "x", False, True))
        Else
            Assert.Null(dw.ExecuteReader(sql))
            Assert.Equal(0, dw.GetDataSet(sql, "x", False, False).Tables("x").Rows.Count)
        End If
        dw.Disconnect()
    End Sub

    <Fact>
    Public Sub ConnettiSiFermaAlRifiutoDellaChiave()
        Dim dw As DBWrapper = Nothing
        ' Connetti must return False and leave dw unset, and both key calls must report no
        ' permission and no log-in.
        Assert.False(NADDB.Functions.Connetti(Acc, dw))
        Assert.Null(dw)
        Assert.False(NADDB.Functions.PermessiHW())
        Assert.False(NADDB.Functions.LogInHLHW())
    End Sub

    ' I caricatori, anche quando la configurazione rimanda a un altro database
    <Theory>
    <InlineData("t5righe", "public", "SELECT t5righe.idkey, t5righe.articolo FROM ""public"".t5righe")>
    <InlineData("t5rinvio", "t5altro", "SELECT remoto sin")>
    <InlineData("t5nessuna", Nothing, Nothing)>
    Public Sub sctParCmpCaricaLeImpostazioni(ByVal tabgen As String, ByVal dbAtteso As String, ByVal sqlSinAtteso As String)
        ' t5righe is configured in public. t5rinvio points at t5altro, so its settings must come
        ' from t5altro.opzcnf through the opzprgsui entry. t5nessuna has no row, so every setting
        ' stays Nothing.
        Using ctl As New RENVENIXUserControl
            ctl.sctAccDat = Acc
            ctl.sctAccDatRenvenixTls = Acc
            ctl.sctParCmp = New sctParCmp With {.strNomTabGen = tabgen, .dbRif = "public"}
            Assert.Equal(dbAtteso, ctl.sctAccDatEle.NomDb)
            Assert.Equal(dbAtteso, ctl.sctAccDatSin.NomDb)
            Assert.Equal(sqlSinAtteso, ctl.sctFrm.strSqlSin)
            If dbAtteso = "t5altro" Then Assert.Equal("SELECT remoto", ctl.sctFrm.strSqlEle)
            ' The empty result condition stored for t5righe is read back as "true=true".
            If dbAtteso = "public" Then Assert.Equal("true=true", ctl.sctFrm.strSqlRes)
        End Using
    End Sub

    ' Il rinvio rilascia la connessione locale: ripetuto, non lascia connessioni aperte
    <Fact>
    Public Sub RinvioRilasciaLaConnessioneLocale()
        ' Counts the sessions on the test database in pg_stat_activity. The counting query's own
        ' connection is among them, so a difference of up to 2 is allowed.
        Dim aperte = Function() CInt(DatiProva.Leggi("SELECT count(*) FROM pg_stat_activity WHERE datname = current_database()").Rows(0)(0))
        Dim prima As Integer = aperte()
        For i As Integer = 1 To 5
            Using ctl As New RENVENIXUserControl
                ctl.sctAccDat = Acc
                ctl.sctAccDatRenvenixTls = Acc
                ctl.sctParCmp = New sctParCmp With {.strNomTabGen = "t5rinvio", .dbRif = "public"}
            End Using
        Next
        Assert.InRange(aperte() - prima, 0, 2)
    End Sub

    ' Le regole dei nomi vanno senza connessione; il resto si ferma al rifiuto della chiave
    <Theory>
    <InlineData("db", "my db.v2", "mydb_v2")>
    <InlineData("db", "a/b\c", "a_b_c")>
    <InlineData("tab", "C:\dati\0-condom.DBF", "tab0condomdbf")>
    <InlineData("tab", "/srv/8888.DBF", "tab8888dbf")>
    <InlineData("tab", "Righe Ordine(2)#a__b", "righeordine2ab")>
    <InlineData("col", "Data-Ins (gg)", "datainsgg")>
    <InlineData("col", "a__b@[x]", "a__bx")>
    Public Sub GesTabControllaINomi(ByVal tipo As String, ByVal nome As String, ByVal atteso As String)
        ' Worked names: "my db.v2" loses the space and turns the dot into "_". A table name drops
        ' the directory, is lowercased, loses "-", "." and brackets, and a leading digit gets the
        ' prefix "tab". "__" is dropped in table names but kept in column names, as "a__bx" shows.
        Select Case tipo
            Case "db" : Assert.Equal(atteso, Tables.GesTab.CheckDBName(nome))
            Case "tab" : Assert.Equal(atteso, Tables.GesTab.CheckTabName(nome))
            Case Else : Assert.Equal(atteso, Tables.GesTab.CheckColName(nome))
        End Select
    End Sub

    <Theory>
    <InlineData(GetType(Boolean), "BOOLEAN")>
    <InlineData(GetType(Long), "BIGINT")>
    <InlineData(GetType(Integer), "INTEGER")>
    <InlineData(GetType(Short), "INTEGER")>
    <InlineData(GetType(Single), "REAL")>
    <InlineData(GetType(Double), "DOUBLE PRECISION")>
    <InlineData(GetType(Date), "DATE")>
    <InlineData(GetType(String), "TEXT")>
    <InlineData(GetType(Decimal), "TEXT")>
    Public Sub getPGTypDaIlTipoDellaColonna(ByVal tipo As Type, ByVal atteso As String)
        Assert.Equal(atteso, RENVENIXType.Type.getPGTyp(tipo))
    End Sub

    <Fact>
    Public Sub GesTabSiFermaAlRifiutoDellaChiave()
        ' "T5 Nuova" becomes "t5nuova" at construction. Exists and Leggi then report False, and
        ' the catalogue query confirms no such table was created.
        Dim tab As New Tables.GesTab(Acc, "public", "T5 Nuova", True)
        Assert.Equal("t5nuova", tab.nomTab)
        Assert.False(tab.Exists())
        Assert.False(tab.Leggi("SELECT * FROM ""public"".t5righe"))
        Assert.Equal(0, DatiProva.Leggi("SELECT tablename FROM pg_catalog.pg_tables WHERE tablename = 't5nuova'").Rows.Count)
    End Sub

    <Theory>
    <InlineData("righe", "righe_t")>
    <InlineData("righe_t", "righe_t")>
    <InlineData("a", "a_t")>
    <InlineData("", "")>
    Public Sub GesMultiTabSenzaChiaveTieneIlSuffisso(ByVal nome As String, ByVal atteso As String)
        ' A table name gets the suffix "_t" unless it already ends with it, and an empty name
        ' stays empty. The list of catalogued tables comes back with 0 rows.
        Dim multi As New Tables.GesMultiTab(Acc, "public", "t5cat", "nomdb", "nomtab", "SELECT * FROM ""public"".t5cat", , , "_t")
        Assert.Equal(0, multi.GetTabNomDBTabs().numRows)
        Assert.Equal(atteso, multi.CheckTabName(nome))
    End Sub

    <Fact>
    Public Sub GenericDbDataAdapterRiempieDaUnLettore()
        Dim dw As DBWrapper = DBWrapper.GetADONETWrapper(Acc.DatPro)
        dw.ConnectionString = Acc.CnnStr
        Dim tab As New DataTable
        Using da As New GenericDbDataAdapter(New CoreLab.PostgreSql.PgSqlCommand())
            ' Three is the number of rows read: the parent 1 rows, in ord order.
            Assert.Equal(3, da.FillFromReader(tab, dw.ExecuteReader("SELECT * FROM ""public"".t5righe WHERE idpad = 1 ORDER BY ord")))
        End Using
        dw.Disconnect()
        Assert.Equal("Vite,Dado,Rondella", Articoli(tab))
    End Sub

    <Fact>
    Public Sub ComboBoxCaricaLaConfigurazioneESiFermaAlRifiuto()
        ' The configuration is read from the database, yet dsEle gets no table and no item is
        ' selected.
        Dim ncb As New RENVENIXComboBox With {.dsEle = New DataSet}
        Using frm As Form = Ospita(ncb, "t5righe")
            Assert.Equal("t5righe", ncb.sctFrm.strNomTabReaEle)
            Assert.Equal(0, ncb.dsEle.Tables.Count)
            Assert.Equal(-1, ncb.SelIndex)
        End Using
    End Sub

    ' L'elenco configurato; conta solo le colonne che aggiunge (qta e' di tipo cb)
    <Fact>
    Public Sub DataGridMostraLElencoConfigurato()
        Dim ad As sctAccDat = Acc, accEle As sctAccDat = Nothing, frm As New sctFrmGstEdi
        ' Fills accEle and frm from the t5righe configuration; ad is passed for both access
        ' arguments.
        Assert.True(New RENVENIX.clsLoaSctDat().loadSctFrmGstEdiEle(ad, accEle, ad, frm, New sctParCmp With {.strNomTabGen = "t5righe"}))
        Dim ndg As New RENVENIXDataGrid With {.Dock = DockStyle.Fill, .DatPro = accEle.DatPro, .cnnStr = accEle.CnnStr, .nomDb = accEle.NomDb, .dsEle = New DataSet, .sctFrm = frm}
        Using f As New Form
            f.Controls.Add(ndg)
            f.Show()
            ndg.fillNdg()
            Assert.Equal("Vite,Bullone,Tassello,Dado,Staffa,Rondella", Articoli(CType(ndg.DataSource, DataTable)))
            Assert.Equal({"ord", "articolo"}, ndg.TableStyles("t5righe").GridColumnStyles.Cast(Of DataGridColumnStyle).Select(Function(c) c.MappingName))
            Attendi(100)
            Assert.Equal(2, ndg.VisibleColumnCount)
            ' There is no assertion here: WidenRightColumn only has to run without throwing once
            ' the columns are laid out.
            ndg.WidenRightColumn()
        End Using
    End Sub

    <Fact>
    Public Sub DataGridDisegnaUnElencoDiUnaSolaColonna()
        Dim frm As New sctFrmGstEdi With {.strNomTabReaEle = "t5righe", .strNomTabCnfCmpEle = "tabcnfcmpele"}
        Dim ndg As New RENVENIXDataGrid With {.DatPro = Acc.DatPro, .cnnStr = Acc.CnnStr, .nomDb = "public", .dsEle = New DataSet, .sctFrm = frm}
        ' One column in the query gives one column style, so a single-column list is drawn too.
        Assert.True(ndg.ReDrawEle(ndg, "SELECT t5righe.articolo FROM ""public"".t5righe", "t5righe", "t5righe", "tabcnfcmpele"))
        Assert.Equal({"articolo"}, ndg.TableStyles("t5righe").GridColumnStyles.Cast(Of DataGridColumnStyle).Select(Function(c) c.MappingName))
    End Sub

    ' Le righe del record clonato passano al nuovo con la stessa data e ora.
    <Fact>
    Public Sub DataGridCopiaLeRigheClonateConLOra()
        Dim quando As New Date(2024, 3, 5, 14, 30, 15)
        ' t5date holds a date column and a timestamp column; Pulisci drops the table when the
        ' fixture ends.
        DatiProva.Esegui("CREATE TABLE t5date (idkey serial PRIMARY KEY, idpad text, giorno date, quando timestamp)")
        DatiProva.Esegui("INSERT INTO t5date (idpad, giorno, quando) VALUES ('1', @p0, @p0)", quando)
        ' strKeyRecCloSel names the record the rows are cloned from (idpad '1'), and strKeySel
        ' names the new one ('2'). With CopRecClo set, fillNdg copies the rows across.
        Dim frm As New sctFrmGstEdi With {.strNomTabReaSin = "t5date", .strNomCmpRifPad = "idpad", .strKeySel = "2", .strKeyRecCloSel = "1", _
                                          .strNomTabReaEle = "t5righe", .strNomTabGenEle = "t5righe", .strNomTabCnfCmpEle = "tabcnfcmpele", .strSqlEle = DatiProva.SqlEle}
        Dim ndg As New RENVENIXDataGrid With {.DatPro = Acc.DatPro, .cnnStr = Acc.CnnStr, .nomDb = "public", .dsEle = New DataSet, .sctFrm = frm, .CopRecClo = True}
        ndg.fillNdg()
        Dim copia As DataRow = DatiProva.Leggi("SELECT giorno, quando FROM ""public"".t5date WHERE idpad = '2'").Rows(0)
        ' giorno keeps only the day part, while quando keeps the full time of day as well.
        Assert.Equal({quando.Date, quando}, {copia("giorno"), copia("quando")})
    End Sub

    <Theory>
    <InlineData("t5righe.idpad = 1", "", "", True, "Vite,Dado,Rondella")>
    <InlineData("", "upper(t5righe.articolo) LIKE '%D%'", "", True, "Dado,Rondella")>
    <InlineData("t5righe.idpad = 1", "t5righe.ord > 1", "", True, "Dado,Rondella")>
    <InlineData("t5righe.idpad = 1", "", "t5righe.ord < 3", False, "Dado,Vite")>
    <InlineData("", "", "t5righe.idpad IS NULL", True, "Bullone,Staffa")>
    Public Sub DataGridComponeWhereEOrderBy(ByVal res As String, ByVal fil As String, ByVal sqlRes As String, ByVal ordinato As Boolean, ByVal attesi As String)
        Dim frm As New sctFrmGstEdi With {.strNomTabReaEle = "t5righe", .strSqlRes = sqlRes}
        Dim ndg As New RENVENIXDataGrid With {.DatPro = Acc.DatPro, .cnnStr = Acc.CnnStr, .nomDb = "public", .dsEle = New DataSet, .sctFrm = frm}
        ' Without ORDER BY, PostgreSQL returns rows in no set order, so the names are sorted
        ' before comparing. Worked case: res idpad = 1 plus sqlRes ord < 3 leaves Vite and Dado,
        ' compared as "Dado,Vite". The LIKE '%D%' filter matches Dado and Rondella.
        Dim sql As String = DatiProva.SqlEle & If(ordinato, " ORDER BY t5righe.ord, t5righe.idkey", "")
        Assert.True(ndg.ReFillEle(Acc.DatPro, Acc.CnnStr, "t5righe", sql, res, fil, ndg.dsEle))
        Dim tab As DataTable = ndg.dsEle.Tables("t5righe")
        ' The grid is bound to the very table placed in dsEle under t5righe.
        Assert.Same(ndg.DataSource, tab)
        Dim letti As String = Articoli(tab)
        If Not ordinato Then letti = String.Join(",", letti.Split(","c).OrderBy(Function(a) a))
        Assert.Equal(attesi, letti)
    End Sub

    ' Il pannello chiede la chiave prima di leggere i campi; la riga di ricerca avanzata compone la condizione
    <Fact>
    Public Sub PanRchSenzaChiaveManaUnaCondizioneVuota()
        Dim ad As sctAccDat = Acc, accEle As sctAccDat = Nothing, frm As New sctFrmGstEdi
        ' Call is needed to invoke a method on a New expression; the loader's result is not
        ' checked here.
        Call New RENVENIX.clsLoaSctDat().loadSctFrmGstEdiEle(ad, accEle, ad, frm, New sctParCmp With {.strNomTabGen = "t5righe"})
        Dim rch As New RENVENIXPanRch With {.sctAccDat = accEle, .sctFrm = frm, .strSqlEleOri = frm.strSqlEle}
        Dim condizione As String = Nothing
        ' Keeps the first argument of OnUpdate, the condition, which must be empty after OK is
        ' pressed with "vite" typed.
        AddHandler rch.OnUpdate, Sub(w, s) condizione = w
        Using f As New Form
            f.Controls.Add(rch)
            f.Show()
            Attendi(200)
            Trova(rch, "tbTxtCnt").Text = "vite"
            rch.keyOk_Click(Nothing, Nothing)
            Assert.Equal("", condizione)
        End Using
    End Sub

    <Fact>
    Public Sub RicercaAvanzataConcatenaLeRighe()
        ' Condition lines are child controls named "0", "1" and so on. In each line, the first
        ' text box holds the value and the last combo box holds the connector to the next line.
        Dim riga As New RENVENIXGstRchAva With {.TestoChk = "Articolo", .nomeCampo = "t5righe.articolo", .tipoCampo = "tbr"}
        Using f As New Form
            f.Controls.Add(riga)
            f.Show()
            CType(Trova(riga, "chkCmp"), CheckBox).Checked = True
            Dim prima As Control = Trova(riga, "0")
            prima.Controls.OfType(Of TextBox).First().Text = "vi"
            prima.Controls.OfType(Of ComboBox)().Last().Text = "OR"
            Trova(riga, "1").Controls.OfType(Of TextBox).First().Text = "da"
            Assert.Equal("upper (t5righe.articolo) Like upper ('%vi%') OR upper (t5righe.articolo) Like upper ('%da%')", riga.CondizioneSQL)
            ' Running the condition: "vi" matches Vite and "da" matches Dado, while Rondella has
            ' "de" but no "da".
            Assert.Equal("Vite,Dado", Articoli(DatiProva.Leggi("SELECT articolo FROM ""public"".t5righe WHERE " & riga.CondizioneSQL & " ORDER BY idkey")))
        End Using
    End Sub

    ''' <summary>
    ''' Il testo svuotato toglie la condizione; Presente esclude anche il testo vuoto.
    ''' </summary>
    <Fact>
    Public Sub RicercaAvanzataSvuotataEPresente()
        Dim riga As New RENVENIXGstRchAva With {.TestoChk = "Articolo", .nomeCampo = "t5righe.articolo", .tipoCampo = "tbr"}
        ' Adds one extra row with an empty articolo and idpad 9 (qta NULL); the Finally block
        ' removes it whatever the outcome.
        DatiProva.Esegui("INSERT INTO t5righe (idpad, ord, articolo) VALUES (9, 1, '')")
        Try
            Using f As New Form
                f.Controls.Add(riga)
                f.Show()
                CType(Trova(riga, "chkCmp"), CheckBox).Checked = True
                Dim prima As Control = Trova(riga, "0")
                prima.Controls.OfType(Of TextBox).First().Text = "vi"
                prima.Controls.OfType(Of TextBox).First().Text = ""
                Assert.Equal("", riga.CondizioneSQL)
                prima.Controls.OfType(Of ComboBox).First().Text = "Presente"
                ' Parents 2 and 9 hold Tassello and the empty row, and only Tassello must pass.
                Assert.Equal("Tassello", Articoli(DatiProva.Leggi("SELECT articolo FROM ""public"".t5righe WHERE " & riga.CondizioneSQL & " AND idpad IN (2, 9)")))
            End Using
        Finally
            DatiProva.Esegui("DELETE FROM t5righe WHERE idpad = 9")
        End Try
    End Sub

    ' I figli del padre, anche con una tabella che la configurazione non conosce
    <Theory>
    <InlineData("t5righe", "Vite,Dado,Rondella")>
    <InlineData("t5nessuna", Nothing)>
    Public Sub TabLnkMostraIFigliDelPadre(ByVal tabgen As String, ByVal attesi As String)
        ' strKeySel "1" on idpad picks the three rows of parent 1. With no configuration for
        ' t5nessuna, the grid gets no DataSource.
        Dim tab As New RENVENIXTabLnk With {.dsEle = New DataSet, .strKeySel = "1", .strNomCmpRifPad = "idpad"}
        Using frm As Form = Ospita(tab, tabgen)
            Dim righe As DataTable = tab.DataGrid.DataSource
            Assert.Equal(attesi, If(righe Is Nothing, Nothing, Articoli(righe)))
        End Using
    End Sub

    ' La finestra di scelta mostra i collegati con la colonna selected, anche per una chiave di testo;
    ' OK si ferma al rifiuto
    <Theory>
    <InlineData("idpad", "1", "Vite,Dado,Rondella")>
    <InlineData("articolo", "Dado", "Dado")>
    Public Sub TabLnkMRimuoviSiFermaAlRifiuto(ByVal campo As String, ByVal chiave As String, ByVal attesi As String)
        Dim tab As New RENVENIXTabLnkM With {.dsEle = New DataSet, .strKeySel = chiave, .strNomCmpRifPad = campo, .nomCmpOrd = "ord"}
        Using frm As Form = Ospita(tab, "t5righe")
            Dim scelti As String = Nothing, casella As Object = Nothing
            ' The dialog handler reads the listed names and the first cell, which must still be
            ' False, before setting selected on the first row.
            Dim tmr = Rispondi(Of RENVENIX.frmTabLnkM)("keyok", Sub(f)
                                                                   Dim ndg As RENVENIXDataGrid = Trova(f, "ndg")
                                                                   Dim righe As DataTable = CType(ndg.DataSource, DataTable)
                                                                   scelti = Articoli(righe)
                                                                   casella = ndg(0, 0)
                                                                   righe.Rows(0)("selected") = True
                                                               End Sub)
            Using msg As New Messaggi
                ' No message may open on keyRim, and afterwards parent 1 still has its three rows,
                ' so nothing was removed. The text key case checks the same rows.
                CType(Trova(tab, "keyRim"), Button).PerformClick()
                Assert.Empty(msg.Testi)
            End Using
            tmr.Dispose()
            Assert.Equal(attesi, scelti)
            Assert.Equal(CObj(False), casella)
            Assert.Equal(3, DatiProva.Leggi("SELECT idkey FROM ""public"".t5righe WHERE idpad = 1").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub TabLnkMSpostaLaSelezioneAnchePiuVolte()
        Dim tab As New RENVENIXTabLnkM With {.dsEle = New DataSet, .strKeySel = "1", .strNomCmpRifPad = "idpad", .nomCmpOrd = "ord"}
        Using frm As Form = Ospita(tab, "t5righe")
            Dim giu As Button = Trova(tab, "keyGiu")
            ' After two presses the current row index is 2, while the stored ord order stays Vite,
            ' Dado, Rondella.
            giu.PerformClick()
            giu.PerformClick()
            Assert.Equal(2, tab.indiceRigaCorrente)
            Assert.Equal("Vite,Dado,Rondella", Articoli(DatiProva.Leggi("SELECT articolo FROM ""public"".t5righe WHERE idpad = 1 ORDER BY ord")))
        End Using
    End Sub

    ' L'albero crea la cartella d'archivio; la radice e i suoi figli si leggono solo attraverso la chiave,
    ' e la messa in lavoro si ferma con il messaggio del codice.
    <Fact>
    Public Sub AlberoCreaLArchivioESiFermaAlRifiuto()
        Dim arch As String = IO.Path.Combine(IO.Path.GetTempPath(), "t5arch")
        ' Removes a folder left by an earlier run, since the deletion at the end is skipped when
        ' an assertion fails.
        If IO.Directory.Exists(arch) Then IO.Directory.Delete(arch, True)
        Dim ad As sctAccDat = Acc
        ' Trim removes slashes at both ends of the temp path; the assertion below expects the
        ' archive under temp/t5arch/1.
        ad.NomFilSrv = IO.Path.GetTempPath().Trim("/"c)
        ad.PthLav = "\t5arch"
        Dim messaggi As New List(Of String)
        Dim tmr = Rispondi(Of RENVENIX.RENVENIXDialog.frmDia)("keyOk", Sub(f) messaggi.Add(Trova(f, "tbMsg").Text))
        Dim tre As New Tree.RENVENIXTreeData With {.Dock = DockStyle.Fill, .sctAccDat = ad, .sctAccDatRenvenixTls = ad, .NomTabPri = "t5righe", .NomTabCnfNod = "tabcnfnod", .StaMod = "MOD"}
        Using frm As New Form
            frm.Controls.Add(tre)
            frm.Show()
            ' Setting Radice starts the loading, and 500 ms of message pumping lets the tree load
            ' and the creation message appear.
            tre.Radice = "1"
            Attendi(500)
            tmr.Dispose()
            Assert.True(IO.Directory.Exists(IO.Path.Combine(arch, "1")))
            Assert.StartsWith("Creazione path di archiviazione avvenuta con successo", messaggi.Single())
            ' There is exactly one root node, and it has no key and no children.
            Dim radice As Tree.RENVENIXTreeNode = CType(Trova(tre, "tvDat"), TreeView).Nodes.Cast(Of Tree.RENVENIXTreeNode).Single()
            Assert.Null(radice.Key)
            Assert.Equal(0, radice.Nodes.Count)
            ' A fresh handler catches the keyLav message, since the first one has already been
            ' disposed.
            tmr = Rispondi(Of RENVENIX.RENVENIXDialog.frmDia)("keyOk", Sub(f) messaggi.Add(Trova(f, "tbMsg").Text))
            CType(Trova(tre, "keyLav"), Button).PerformClick()
            tmr.Dispose()
            Assert.Equal("Impossibile eseguire la messa in lavoro. Il file non è stato archiviato o si trova già in lavoro.", messaggi.Last())
        End Using
        IO.Directory.Delete(arch, True)
    End Sub

    ' Il nodo legge la sua configurazione e i figli solo attraverso la chiave
    <Fact>
    Public Sub NodoDellAlberoSiFermaAlRifiuto()
        ' Even though key "1" and text "Ordine 1" are given, the node ends up with no key, empty
        ' text and no children.
        Dim nodo As New Tree.RENVENIXTreeNode("1", "Ordine 1", "t5righe", Acc, Acc, Acc, "tabcnfnod", "MOD")
        nodo.VisualizzaFigli()
        Assert.Null(nodo.Key)
        Assert.Equal("", nodo.Text)
        Assert.Equal(0, nodo.Nodes.Count)
    End Sub
End Class
