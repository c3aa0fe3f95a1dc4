Option Strict On

Imports CoreLab.PostgreSql
Imports RENVENIX.NADDB.Functions

Namespace Tables
Public Class GesTab
#Region "Variabili globali"
    Public nomTab As String               'Nome della tabella
    Public nomDB As String                'Nome del DB


    Private sctAccDatRenvenixTls As RENVENIX.Glb.sctAccDat   'Variabile locale che memorizza la struttura di accesso al database
    Private da As GenericDbDataAdapter              'Data Adapter per il caricamento dei dati dal DB
    Private dbVirtuale As DataSet                'DataSet che conterrà la tabella della copia in memoria
    Private tabellaVirtuale As DataTable         'Copia in memoria della tabella nel DB
    Private schema As String                'Schema del DB

    Private cnnDbSlv As String              'Connessione del DB .. X gestire +DB nello stesso SERVER
#End Region

#Region "Proprieta'"
#Region "indexer"
    'Indexer che restituisce il tipo di colonna
    Default Public ReadOnly Property TipoColonna(ByVal nomcol As String) As System.Type
        Get
            If IsNothing(nomcol) Then Return Nothing
            nomcol = CheckColName(nomcol)
            If Not IsCol(nomcol) Then Return Nothing
            Return tabellaVirtuale.Columns(nomcol).DataType
        End Get
    End Property
#End Region

#Region "Connessione ai dati"
    Property ConnectionDb() As String
        Get
            ' ConnettiDB overwrites this value each time it reads a non-NULL cnnstr.
            Return cnnDbSlv
        End Get
        Set(ByVal Value As String)
            cnnDbSlv = Value
        End Set
    End Property
#End Region

    'Restituisce i nomi delle colonne
    Public ReadOnly Property NomiColonne() As String()
        Get
            Dim i As Int32
            Dim vectCol(tabellaVirtuale.Columns.Count - 1) As String
            i = 0

            For Each dc As DataColumn In tabellaVirtuale.Columns
                vectCol(i) = dc.ColumnName
                i += 1
            Next

            Return vectCol
        End Get
    End Property
    'Restituisce i tipi delle colonne
    Public ReadOnly Property TipiColonne() As String()
        Get
            Dim i As Int32
            Dim vectTC(tabellaVirtuale.Columns.Count - 1) As String
            i = 0

            For Each dc As DataColumn In tabellaVirtuale.Columns
                ' These are full type names, for example "System.Int32".
                vectTC(i) = dc.DataType.ToString()
                i += 1
            Next

            Return vectTC
        End Get
    End Property
    'Restituisce il numero di righe della tabella
    Public ReadOnly Property numRows() As Integer
        Get
            Return tabellaVirtuale.DefaultView.Count
        End Get
    End Property
    'Restituisce il numero di colonne della tabella
    Public ReadOnly Property numCols() As Integer
        Get
            Return tabellaVirtuale.Columns.Count
        End Get
    End Property
#End Region

#Region "NUOVE FUNZIONI DI CONNESSIONE AD UN GENERICO DB"
    Friend Function ConnettiDB(ByRef dw As Renvenix.Dat.DBWrapper) As Boolean
        Dim ris As System.Data.IDataReader
        Dim dtFile As String = String.Empty
        Dim dw777 As Renvenix.Dat.DBWrapper = Nothing

        If Not Connetti(sctAccDatRenvenixTls, dw777, False) Then Return False

        '1) Verifico nel DB_777 la connessione al DB: "SELECT cnnstr FROM opzprgsui WHERE nomdb='nomdb'"
        ris = dw777.ExecuteReader("SELECT cnnstr, datpro, nomfilsrv FROM """ & sctAccDatRenvenixTls.NomDb & _
        """.opzprgsui WHERE nomdb ='" & SqlLit(nomDB) & "'")

        Dim datpro As String
        If IsNothing(ris) Then
            Disconnetti(dw777)
            Return False
        End If

        If ris.Read Then
            datpro = ""
            ' A NULL cnnstr leaves the value from an earlier call or from ConnectionDb in place.
            ' Only the first matching options row is read.
            If Not IsDBNull(ris.Item("cnnstr")) Then cnnDbSlv = CType(ris.Item("cnnstr"), String)
            If Not IsDBNull(ris.Item("datpro")) Then datpro = CType(ris.Item("datpro"), String)

            dw = Renvenix.Dat.DBWrapper.GetADONETWrapper(datpro)

            '2) Se esiste un datum e' nel DB_777 apro una connessione per eseguire le query .. altrimenti apro la connessione
            '   nel DB locale
            If cnnDbSlv <> "" Then
                If datpro = "OLEDB" Then
                    dw.ConnectionString = cnnDbSlv & dtFile
                Else
                    ' For providers other than OLEDB, the user name and password come from the
                    ' access structure, not from the stored string.
                    dw.ConnectionString = cnnDbSlv & " user=" & sctAccDatRenvenixTls.NomUte & "; password=" & sctAccDatRenvenixTls.PasUte
                End If
            End If
            ' dw777 is released on every path. dw is left to the caller, who releases it with
            ' DisconnettiDB.
            Disconnetti(dw777)
            Return True
        End If
        Disconnetti(dw777)
        Return False
    End Function

    Friend Function DisconnettiDB(ByRef dw As Renvenix.Dat.DBWrapper) As Boolean
        DisconnettiDB = Disconnetti(dw)
    End Function
#End Region

#Region "Metodi Privati"
    'Raddoppia gli apici di un valore da usare come stringa letterale SQL
    Private Shared Function SqlLit(ByVal val As String) As String
        ' For example l'anno becomes l''anno. Nothing is returned as Nothing, and concatenating it
        ' gives an empty literal ''.
        If val Is Nothing Then Return Nothing
        Return val.Replace("'", "''")
    End Function

    'Racchiude un identificatore SQL tra doppi apici raddoppiando quelli interni
    Private Shared Function SqlIdent(ByVal val As String) As String
        ' For example my"tab becomes "my""tab". Quoting keeps the case as written, and val must
        ' not be Nothing.
        Return """" & val.Replace("""", """""") & """"
    End Function

    'Nome qualificato (schema.tabella) della tabella nel DB
    Private Function NomTabDB() As String
        ' nomDB is used as the schema. With nomDB "public" and nomTab "tab0condomdbf" the result
        ' is "public"."tab0condomdbf".
        Return SqlIdent(nomDB) & "." & SqlIdent(nomTab)
    End Function

    Private Sub Inizializza(ByVal createnewtab As Boolean, ByVal recreatetab As Boolean)
        '1) Controllo esistenza della connessione.. se non e' valida esco
        '2) Se la connessione e' valida verifico se la TAB (table=nomtab, schemaname=nomdb) e' prente nel DB
        If IsNothing(sctAccDatRenvenixTls.CnnStr) Then Exit Sub

        Dim dwt As Renvenix.Dat.DBWrapper = Nothing
        If ConnettiDB(dwt) Then
            Dim ris As IDataReader = dwt.ExecuteReader("SELECT COUNT(*) FROM pg_catalog.pg_tables WHERE tablename='" & SqlLit(nomTab) & _
                                                       "' AND schemaname='" & SqlLit(nomDB) & "'")
            If Not IsNothing(ris) AndAlso ris.Read Then
                ' PostgreSQL names the COUNT(*) result column "count", which is why it is read by
                ' that name.
                If Not IsDBNull(ris.Item("count")) Then
                    If CInt(ris.Item("count")) > 0 Then
                        'E' gia' presente la tabella
                        If recreatetab = True Then
                            ris.Close()
                            dwt.ExecuteNonQuery("DROP TABLE " & NomTabDB())
                            ' PostgreSQL accepts a table with no columns; columns are added later
                            ' with AggiungiColonna or AggiungiColonne.
                            dwt.ExecuteNonQuery("CREATE TABLE " & NomTabDB() & " ()")
                        End If
                    Else
                        If createnewtab = True Then
                            ris.Close()
                            dwt.ExecuteNonQuery("CREATE TABLE " & NomTabDB() & " ()")
                        End If
                    End If
                End If
            End If
            ' The adapter gets its own connection built from the connection string, so Save can
            ' run after dwt has been released.
            da = New GenericDbDataAdapter(New PgSqlCommand("", New PgSqlConnection(dwt.ConnectionString)))
            ' AddWithKey brings the primary key into the in-memory table. The command builder in
            ' Save needs it to build the UPDATE and DELETE commands.
            da.MissingSchemaAction = MissingSchemaAction.AddWithKey
            DisconnettiDB(dwt)
        End If
    End Sub
#End Region

#Region "Costruttori"
    Public Sub New(ByRef likeTable As GesTab, ByRef nomtab As String, _
            Optional ByVal createnewtab As Boolean = False, Optional ByVal recreatetab As Boolean = False, Optional ByVal schtab As String = "public")
        sctAccDatRenvenixTls = likeTable.sctAccDatRenvenixTls 'Salvo la struttura di accesso al database, utilizzata poi
        nomDB = likeTable.nomDB
        Me.nomTab = CheckTabName(nomtab)
        tabellaVirtuale = New DataTable(Me.nomTab)
        ' The first constructor copies nomDB from likeTable as it is, without running it through
        ' CheckDBName.
        schema = sctAccDatRenvenixTls.NomDb

        Inizializza(createnewtab, recreatetab)
    End Sub
    Public Sub New(ByRef likeTable As GesTab, ByRef nomdb As String, ByRef nomtab As String, _
            Optional ByVal createnewtab As Boolean = False, Optional ByVal recreatetab As Boolean = False, Optional ByVal schtab As String = "public")
        sctAccDatRenvenixTls = likeTable.sctAccDatRenvenixTls 'Salvo la struttura di accesso al database, utilizzata poi
        Me.nomDB = CheckDBName(nomdb)
        Me.nomTab = CheckTabName(nomtab)
        tabellaVirtuale = New DataTable(Me.nomTab)
        schema = sctAccDatRenvenixTls.NomDb

        Inizializza(createnewtab, recreatetab)
    End Sub

    Public Sub New(ByVal accDatRenvenixTls As Glb.sctAccDat, ByVal nomdb As String, ByVal nomtab As String, _
            Optional ByVal createnewtab As Boolean = False, Optional ByVal recreatetab As Boolean = False, Optional ByVal schtab As String = "public")
        sctAccDatRenvenixTls = accDatRenvenixTls 'Salvo la struttura di accesso al database, utilizzata poi
        Me.nomDB = CheckDBName(nomdb)
        Me.nomTab = CheckTabName(nomtab)
        tabellaVirtuale = New DataTable(Me.nomTab)
        schema = accDatRenvenixTls.NomDb

        Inizializza(createnewtab, recreatetab)
    End Sub
#End Region

#Region "Metodi Publici"
    'Metodo che permette di verificare se la tabella nel DB gia' esiste o meno
    Public Function Exists() As Boolean
        Dim b As Boolean = False
        Dim dwt As Renvenix.Dat.DBWrapper = Nothing

        If ConnettiDB(dwt) Then
            Dim ris As IDataReader = dwt.ExecuteReader("SELECT COUNT(*) FROM pg_catalog.pg_tables WHERE tablename = '" & SqlLit(nomTab) & _
                                                       "' AND schemaname='" & SqlLit(nomDB) & "'")
            If Not IsNothing(ris) AndAlso ris.Read Then
                If Not IsDBNull(ris.Item("count")) Then
                    If CInt(ris.Item("count")) <> 0 Then
                        b = True
                    End If
                End If
            End If
            DisconnettiDB(dwt)
        End If
        Return b
    End Function
    'Procedura che permette di leggere i dati e di caricarli all'interno della tabella in virtuale
    Public Function Leggi(ByVal querysql As String) As Boolean
        Dim dwt As Renvenix.Dat.DBWrapper = Nothing
        Dim ris As IDataReader
        If ConnettiDB(dwt) Then
            ris = dwt.ExecuteReader(querysql)
            If IsNothing(ris) Then
                DisconnettiDB(dwt)
                Return False
            End If

            ' Clear removes rows but keeps the columns, so columns from earlier reads stay, and
            ' Fill adds any columns that are missing.
            tabellaVirtuale.Clear()
            If Not IsNothing(ris) Then da.FillFromReader(tabellaVirtuale, ris)

            ' Save builds its INSERT, UPDATE and DELETE commands from this text. The last query
            ' read decides which table and columns are written back.
            da.SelectCommand.CommandText = querysql

            DisconnettiDB(dwt)
            Return True
        Else
            Return False
        End If
    End Function
    'Distrugge la tabella
    Public Sub Drop(Optional ByVal realTabToo As Boolean = False)
        If realTabToo = True Then     'Se true fa il DROP della tabella anche nel DB
            Dim dwt As Renvenix.Dat.DBWrapper = Nothing
            If ConnettiDB(dwt) Then
                Dim ris As IDataReader = dwt.ExecuteReader("SELECT COUNT(*) FROM pg_catalog.pg_tables WHERE tablename='" & SqlLit(nomTab) & _
                    "' AND schemaname='" & SqlLit(nomDB) & "'")

                If Not IsNothing(ris) AndAlso ris.Read Then
                    If Not IsDBNull(ris.Item("count")) Then
                        If CInt(ris.Item("count")) > 0 Then
                            'E' gia' presente la tabella .. faccio il drop !!
                            Dim dwt1 As Renvenix.Dat.DBWrapper = Nothing
                            ' The DROP runs on a connection of its own while the reader on dwt is
                            ' still open.
                            If ConnettiDB(dwt1) Then
                                dwt1.ExecuteNonQuery("DROP TABLE " & NomTabDB())
                                DisconnettiDB(dwt1)
                            End If
                        End If
                    End If
                End If

                DisconnettiDB(dwt)
            End If
        End If
        ' After Drop the DataTable is disposed, and only ReCreate gives the instance a new table.
        tabellaVirtuale.Dispose()
    End Sub
    'Ricrea la tabella pulita
    Public Sub ReCreate(Optional ByVal realTabToo As Boolean = False)
        If realTabToo = True Then     'Se true fa il DROP&new della tabella anche nel DB
            Dim dwt As Renvenix.Dat.DBWrapper = Nothing
            If ConnettiDB(dwt) Then
                ' There is no existence check here, unlike Drop.
                dwt.ExecuteNonQuery("DROP TABLE " & NomTabDB())
                dwt.ExecuteNonQuery("CREATE TABLE " & NomTabDB() & " ()")
                DisconnettiDB(dwt)
            End If
        End If
        tabellaVirtuale.Dispose()
        ' The new table has no columns and no rows. da keeps the previous query text until the
        ' next Leggi.
        tabellaVirtuale = New DataTable(nomTab)    'Ricreo la tabella
    End Sub
#End Region

#Region "Funzioni/Procedure per la gestione del DB"
    'Funzioni accessorie per la gestione della tabella
    '1) Controllo del NOME del DB-... ..; Questi parametri non possono avere un formato diverso da quelli ammessi
    '2) Controllo dei NOMI delle COLONNE
    'In entrambi i casi, invece di sollevare un eccezzione, viene effettuata la sostituzione dei caratteri non ammessi
    '
    '//////// I Metodi sono publici ma non sono utilizzati all'interno della classe ////////////
    '
    Public Shared Function CheckDBName(ByRef nom As String) As String
        Dim STR_SEP As String = "_"   'Aggiungere il carattere per il simbolo di separazione

        ' For example "my db.v2" becomes "mydb_v2". nom must not be Nothing.
        CheckDBName = nom.Replace(".", STR_SEP). _
            Replace("/", STR_SEP). _
            Replace("\", STR_SEP). _
            Replace(" ", "")
    End Function

    Public Shared Function CheckTabName(ByRef nom As String) As String
        Dim ris As String
        ' When neither slash is present, both indexes are -1 and Substring(0) keeps the whole
        ' name.
        Dim ls1 As Int32 = nom.LastIndexOf("\")
        Dim ls2 As Int32 = nom.LastIndexOf("/")
        Dim STR_SEP As String = ""   'Aggiungere il carattere per il simbolo di separazione

        ris = nom
        If ls1 > ls2 Then   'Ho un FULL PATH con l'estensione per la tabella dbf
            ris = ris.Substring(ls1 + 1)
        Else                'Ho un FULL PATH
            ris = ris.Substring(ls2 + 1)
        End If

        'TABELLA:
        ' ------------
        'Nome tabella:
        '   "0-condom.DBF"
        '   "8888.DBF"
        '
        'TIPOLOGIA:
        '   DBF

        If IsNumeric(ris.Chars(0)) Then
            ris = "tab" & ris
        End If

        Return ris.Replace(".", STR_SEP). _
            Replace(":", STR_SEP). _
            Replace("/", STR_SEP). _
            Replace("\", STR_SEP). _
            Replace("__", STR_SEP). _
            Replace("-", STR_SEP). _
            Replace("#", STR_SEP). _
            Replace("@", STR_SEP). _
            Replace("[", STR_SEP). _
            Replace("]", STR_SEP). _
            Replace("(", STR_SEP). _
            Replace(")", STR_SEP). _
            Replace(" ", STR_SEP).ToLower
    End Function
    Public Shared Function CheckColName(ByRef nom As String) As String
        Dim STR_SEP As String = ""   'Aggiungere il carattere per il simbolo di separazione

        ' Lowercasing keeps quoted names equal to the lowercase form PostgreSQL gives unquoted
        ' identifiers. For example "Data-Ins (gg)" becomes "datainsgg". Unlike CheckTabName, "__"
        ' is kept.
        Return nom.Replace(".", STR_SEP). _
            Replace(":", STR_SEP). _
            Replace("/", STR_SEP). _
            Replace("\", STR_SEP). _
            Replace("-", STR_SEP). _
            Replace("#", STR_SEP). _
            Replace("@", STR_SEP). _
            Replace("[", STR_SEP). _
            Replace("]", STR_SEP). _
            Replace("(", STR_SEP). _
            Replace(")", STR_SEP). _
            Replace(" ", STR_SEP).ToLower
    End Function

    'Funzioni per la creazione/gestione delle colonne della tabella nonche' il caricamento ed il salvataggio dei dati
    '1) Metodi di aggiunta
    '  - Colonne addbColonna
    Public Function AggiungiColonna(ByRef nom As String, ByRef tip As Type) As Boolean
        If IsNothing(nom) OrElse IsNothing(tip) Then Return False

        nom = CheckColName(nom)
        If tabellaVirtuale.Columns.Contains(nom) Then Return False

        'Verifico che il DB sia collegato .. o almeno che esista una connessione di puntamento

        'Verifico l'esistenza della colonna .. nel caso la colonna non esistesse eseguo l'aggiunta della stessa con il comando SQL relativo, nel caso contrario
        'genero un messaggio NON faccio nulla
        Dim dwt As Renvenix.Dat.DBWrapper = Nothing
        If ConnettiDB(dwt) Then
            dwt.ExecuteNonQuery("ALTER TABLE " & NomTabDB() & " ADD COLUMN " & SqlIdent(nom) & " " & RENVENIX.RENVENIXType.Type.getPGTyp(tip))

            DisconnettiDB(dwt)
        End If

        ' When the connection fails, the column is still added in memory but not in the DB.
        If numRows > 0 Then
            'La richiesta e' generica in questo frangente var_params devono essere tutti a nothing
            '1) Aggiungo effettivamente anche all'interno della tabella virtuale la colonna
            Dim dc As DataColumn = New DataColumn(nom)
            dc.DataType = tip
            ' numRows counts DefaultView, so rows marked deleted do not count here.
            tabellaVirtuale.Columns.Add(dc)
        Else
            ' With no rows in memory, one row is read back from the DB so the new column arrives
            ' with its DB type and key. This row stays in memory.
            Me.Leggi("SELECT * FROM " & NomTabDB() & " LIMIT 1")
        End If

        Return True
    End Function
    Public Function AggiungiColonne(ByRef nomi() As String, ByRef tipi() As Type) As Boolean
        If IsNothing(nomi) OrElse IsNothing(tipi) OrElse nomi.Length <> tipi.Length Then Return False

        'Verifico che il DB sia collegato .. o almeno che esista una connessione di puntamento

        'Verifico l'esistenza della colonna .. nel caso la colonna non esistesse eseguo l'aggiunta della stessa con il comando SQL relativo, nel caso contrario
        'genero un messaggio NON faccio nulla
        Dim dwt As Renvenix.Dat.DBWrapper = Nothing
        If ConnettiDB(dwt) Then
            Dim i As Int32
            Dim nomcol As String
            Dim tipcol As Type

            For i = 0 To nomi.Length - 1
                nomcol = CheckColName(nomi(i))
                tipcol = tipi(i)

                If Not tabellaVirtuale.Columns.Contains(nomcol) Then
                    dwt.ExecuteNonQuery("ALTER TABLE " & NomTabDB() & " ADD COLUMN " & SqlIdent(nomcol) & " " & RENVENIX.RENVENIXType.Type.getPGTyp(tipcol))

                    '2) Aggiungo effettivamente anche all'interno della tabella virtuale la colonna
                    Dim dc As DataColumn = New DataColumn(nomcol, tipcol)
                    ' Columns are added in memory only when the connection succeeded. Names
                    ' already present are skipped without an error.
                    tabellaVirtuale.Columns.Add(dc)
                End If
            Next

            DisconnettiDB(dwt)
            Return True
        End If

        Return False
    End Function

    '2) Metodi di eliminazione
    '  - Colonne delColonna
    Public Function EliminaColonna(ByRef nom As String) As Boolean
        If IsNothing(nom) Then Return False

        nom = CheckColName(nom)
        If Not tabellaVirtuale.Columns.Contains(nom) Then Return False

        Dim dwt As Renvenix.Dat.DBWrapper = Nothing
        If ConnettiDB(dwt) Then
            dwt.ExecuteNonQuery("ALTER TABLE " & NomTabDB() & " DROP COLUMN " & SqlIdent(nom))

            DisconnettiDB(dwt)
        End If

        ' The column is removed from memory whatever happened to the ALTER TABLE.
        tabellaVirtuale.Columns.Remove(nom)
        Return True
    End Function

    '3) Metodo che permette di determinare SENZA PARAMETRI le colonne della tabella
    '   in maniera manuale (IMPOSTE MANUALMENTE). La tabella virtuale e' svuotata e distrutta e ricreata con il
    '   layout delle sole colonne di interesse.
    Public Sub DeterminaCampi()
        Dim i As Int32
        Dim str As String
        Dim vectNC() As String

        Me.Leggi("SELECT * FROM " & NomTabDB() & " LIMIT 1")
        vectNC = Me.NomiColonne
        If vectNC.Length = 0 Then
            Exit Sub
        End If

        'Compongo la lista delle colonne a nostro piacimento con relativa virgola <,> Es.: PT, PA, FP, ... , GT
        str = "SELECT"
        ' The loop stops one short of the end and the last name is handled after it; VB leaves i
        ' at Length-1 when the loop ends. For {idkey, a, b} this builds SELECT "a", "b". With a
        ' single column the loop never runs, i stays 0, and the query becomes SELECT *, idkey
        ' included.
        For i = 0 To vectNC.GetLength(0) - 2
            If Not vectNC(i) = "idkey" And Not vectNC(i) = "" Then
                str &= " " & SqlIdent(vectNC(i)) & ","
            End If
        Next
        If i > 0 Then
            If Not vectNC(i) = "idkey" And Not vectNC(i) = "" Then
                str &= " " & SqlIdent(vectNC(i))
            Else
                ' The last name was idkey or empty, so the comma left by the loop is removed.
                str = str.TrimEnd(","c)
            End If
        Else
            str &= " *"
        End If
        str &= " FROM " & NomTabDB() & " LIMIT 1"

        'Svuoto e distruggo la tabella in memoria per poi ricrearla
        Me.ReCreate()

        'Rileggo la tabella con i soli campi di interesse
        Me.Leggi(str)

        'Cancello la prima riga che e' necessaria per la determinazione delle colonne .. a seguire eseguo l'accept change
        'che rende la modifica in memoria permanente.
        If Me.numRows > 0 Then
            ' The row read only to learn the columns is deleted, and AcceptChanges drops it for
            ' good. The table is left empty with the chosen columns, and Save will not delete that
            ' row in the DB.
            Me.EliminaRow(0)
            tabellaVirtuale.AcceptChanges()
        End If
    End Sub


    '4) Metodi di aggiunta di una riga
    '   - Con indicazione di colonne e relativo valore da inserire .. verra' istituita una verifica sui parametri e l'eventuale
    '     spostamento della collocazione delle colonne in maniera da facilitare l'inserimento della colonna
    Public Function AggiungiRow(ByRef nomColIns() As String, ByRef valColIns() As Object) As Boolean
        If IsNothing(nomColIns) OrElse IsNothing(valColIns) Then Return False

        Dim row As DataRow = tabellaVirtuale.NewRow
        Dim qq As Boolean = False

        Dim nomeCol As String
        Dim idf As Int32
        For Each nomeCol In nomColIns
            ' idf starts at 0 and follows the position in nomColIns. valColIns must be at least as
            ' long, and each value must convert with CStr. Empty strings are skipped, so those
            ' cells keep their default.
            If Not IsNothing(nomColIns(idf)) AndAlso Not IsNothing(valColIns(idf)) AndAlso CStr(valColIns(idf)) <> String.Empty Then
                ' The names are written back normalized into the caller's array.
                nomColIns(idf) = CheckColName(nomColIns(idf))
                row(nomColIns(idf)) = valColIns(idf)
                qq = True
            End If
            idf += 1
        Next
        ' The row is added only when at least one value was set, and the result reports that.
        If qq = True Then
            tabellaVirtuale.Rows.Add(row)
        End If
        Return qq
    End Function
    '     - Senza indicazione di colonne e relativo valore da inserire .. viene inserita la riga cosi' come e'
    Public Function AggiungiRow(ByVal valColIns() As Object) As Boolean
        If IsNothing(valColIns) Then Return False

        Dim row As DataRow = tabellaVirtuale.NewRow

        Dim idc As Int32
        ' Values are matched to columns by position, so valColIns needs at least Columns.Count
        ' elements. The row is added even when every value is empty.
        For idc = 0 To tabellaVirtuale.Columns.Count - 1
            If Not IsNothing(valColIns(idc)) AndAlso CStr(valColIns(idc)) <> String.Empty Then
                row(idc) = valColIns(idc)
            End If
        Next
        tabellaVirtuale.Rows.Add(row)

        Return True
    End Function

    '5) Metodi di eliminazione
    '   - Riga per IDROW (IDROW e' definito all'interno della grid)
    Public Sub EliminaRow(ByVal idrow As Integer)
        ' idrow indexes DefaultView, which hides deleted rows, so the positions of later rows
        ' shift after each deletion. Delete only marks an existing row until AcceptChanges or
        ' Save, but a row added since the last AcceptChanges is removed at once. An out-of-range
        ' index does nothing.
        If -1 < idrow AndAlso idrow < tabellaVirtuale.DefaultView.Count Then
            tabellaVirtuale.DefaultView.Item(idrow).Delete()
        End If
    End Sub
    '   - Riga per una certa condizione SQL
    Public Sub EliminaRow(ByRef condizione_senzaWHERE As String)
        Dim dr As DataRow
        Dim drv() As DataRow

        ' The filter uses DataTable.Select expression syntax, not SQL, and an empty string matches
        ' every row.
        drv = tabellaVirtuale.Select(condizione_senzaWHERE)
        For Each dr In drv
            dr.Delete()
        Next
    End Sub

    '6) Metodo di selezione di una riga di dati
    '   - idrow
    Public Function GetRow(ByVal idRow As Integer) As Object()
        If -1 < idRow And idRow < tabellaVirtuale.DefaultView.Count Then
            ' ItemArray gives a new array, so changing it does not touch the row.
            Return tabellaVirtuale.DefaultView.Item(idRow).Row.ItemArray
        Else
            Return Nothing
        End If
    End Function
    '   - condizione SQL
    Public Function GetRow(ByRef condizione_senzaWHERE As String) As Object()()
        Dim iRow As Int32
        Dim iColonna As Int32

        'Recupero la lista delle righe che soddisfano la condizione
        Dim dr() As DataRow = tabellaVirtuale.Select(condizione_senzaWHERE)

        'Controllo che l'indice sia corretto
        If IsNothing(dr) Then Return Nothing

        ' With no match this returns an empty array, not Nothing.
        Dim quest As Object()() = New Object(dr.Length - 1)() {}
        For iRow = 0 To dr.Length - 1
            ReDim quest(iRow)(numCols - 1)
            For iColonna = 0 To numCols - 1
                quest(iRow)(iColonna) = dr(iRow).Item(iColonna)
            Next
        Next

        Return quest
    End Function
    '   - idrow con nome campo (IDROW e' definito all'interno della grid)
    Function GetCell(ByVal idRow As Integer, ByRef nomCol As String) As Object
        If IsCol(nomCol) AndAlso -1 < idRow AndAlso idRow < tabellaVirtuale.DefaultView.Count Then
            Return tabellaVirtuale.DefaultView.Item(idRow).Item(nomCol)
        Else
            Return Nothing
        End If
    End Function
    '   - Condizione di SQL con nome campo
    Function GetCell(ByRef condizione_senzaWHERE As String, ByRef nomcol As String) As Object
        Dim idx() As DataRow = tabellaVirtuale.Select(condizione_senzaWHERE)

        If Not IsNothing(idx) AndAlso idx.Length > 0 Then
            ' Only the first match is used, and nomcol is used as given, without normalizing.
            Return idx(0).Item(nomcol)
        End If

        Return Nothing
    End Function

    '7) Metodo di determinazione del valore di un CAMPO di una tabella
    '   - idrow con nome campo (IDROW e' definito all'interno della grid)
    Sub SetCell(ByVal idRow As Integer, ByRef nomCol As String, ByVal value As Object)
        If IsCol(nomCol) Then
            ' idRow is not checked, so it must be within DefaultView.Count or the view throws.
            tabellaVirtuale.DefaultView.Item(idRow).Item(nomCol) = value
        End If
    End Sub
    '   - Condizione di SQL con nome campo .. il primo campo trovato viene aggiornato
    Sub UpdateCell(ByRef condizione_senzaWHERE As String, ByVal nomcol As String, ByVal value As Object)
        If Not IsCol(nomcol) Then Exit Sub

        Dim idx() As DataRow = tabellaVirtuale.Select(condizione_senzaWHERE)

        If Not IsNothing(idx) AndAlso idx.Length > 0 Then
            idx(0).Item(nomcol) = value
        End If
    End Sub

    '8) Metodo che permette di verificare se la colonna e' PRESENTE o meno all'interno della tabella!
    Function IsCol(ByRef nom As String) As Boolean
        ' nom is ByRef, so the caller's variable receives the normalized name. This also holds for
        ' TipoColonna, GetCell, SetCell and AggiungiColonna.
        nom = CheckColName(nom)    'Prima esamino il nome se valido o meno

        If tabellaVirtuale.Columns.Contains(nom) Then Return True
        Return False
    End Function

    '9) Metodi riguardanti la scrittura/lettura dei campi sul DB
    '   Salvataggio sul DB della tabella in memoria
    Public Sub Save()
        ' The builder reads the SelectCommand left by the last Leggi. That result must include a
        ' primary key, or the UPDATE and DELETE commands cannot be built.
        Dim cb As New PgSqlCommandBuilder(da)

        da.SelectCommand.CommandType = CommandType.Text
        da.MissingSchemaAction = MissingSchemaAction.AddWithKey
        With cb
            .SchemaSeparator = "."
            .CatalogSeparator = "."
            ' Quoted names keep mixed-case column names unchanged in the generated commands.
            .Quoted = True
        End With
        da.InsertCommand = cb.GetInsertCommand()
        da.UpdateCommand = cb.GetUpdateCommand()
        da.DeleteCommand = cb.GetDeleteCommand()

        ' If Update throws, AcceptChanges is not reached, and the pending changes stay in memory.
        da.Update(tabellaVirtuale)
        tabellaVirtuale.AcceptChanges()
    End Sub
#End Region

#Region "Don't call their please!"
    'Funzione che restituisce la copia in memoria dei dati .. usata durante la stampa
    Public Function GetTab() As DataTable
        ' This is the live table, not a copy, so edits made through it are written by Save.
        Return tabellaVirtuale
    End Function
#End Region
End Class

Public Class GenericDbDataAdapter
    Inherits PgSqlDataAdapter

    Public Sub New(ByRef command As PgSqlCommand)
        MyBase.New(command)
    End Sub

    Public Function FillFromReader(ByRef data As DataTable, ByRef reader As IDataReader) As Integer
        Return MyBase.Fill(data, reader)
    End Function

    ''' <summary>
    ''' The DbDataAdapter.Fill overload that takes a DataTable and an IDataReader is protected, so
    ''' this subclass exposes it for loading rows from a reader that is already open.
    ''' </summary>
    Protected Overloads Overrides Function CreateRowUpdatedEvent(ByVal dataRow As System.Data.DataRow, ByVal command As System.Data.IDbCommand, ByVal statementType As System.Data.StatementType, ByVal tableMapping As System.Data.Common.DataTableMapping) As System.Data.Common.RowUpdatedEventArgs
        Return MyBase.CreateRowUpdatedEvent(dataRow, command, statementType, tableMapping)
    End Function

    Protected Overloads Overrides Function CreateRowUpdatingEvent(ByVal dataRow As System.Data.DataRow, ByVal command As System.Data.IDbCommand, ByVal statementType As System.Data.StatementType, ByVal tableMapping As System.Data.Common.DataTableMapping) As System.Data.Common.RowUpdatingEventArgs
        Return MyBase.CreateRowUpdatingEvent(dataRow, command, statementType, tableMapping)
    End Function

    Protected Overloads Overrides Sub OnRowUpdated(ByVal value As System.Data.Common.RowUpdatedEventArgs)
        MyBase.OnRowUpdated(value)
    End Sub

    Protected Overloads Overrides Sub OnRowUpdating(ByVal value As System.Data.Common.RowUpdatingEventArgs)
        MyBase.OnRowUpdating(value)
    End Sub
End Class
End Namespace
