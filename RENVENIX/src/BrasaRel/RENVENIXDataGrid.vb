Imports System
Imports System.Data
Imports System.Drawing
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Windows.Forms

Imports RENVENIX.Glb
Imports RENVENIX.NADDB
Imports RENVENIX.NADDB.Functions
Imports RENVENIX.BrasaRel

Namespace BrasaRel
    '********** DataGrid.**********
Partial Public Class RENVENIXDataGrid

    ''' <summary>
    ''' Builds the overlay label labCar, which fills the grid's whole client area and stays hidden
    ''' until ReFillEle shows it during a load; timEna keeps its field default of True in this
    ''' overload.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        Dim f As System.Drawing.Font = New System.Drawing.Font("Microsoft Sans Serif", 16, FontStyle.Bold)

        ' The label's initial back colour comes from the grid's BackgroundColor, but the
        ' ParentChanged handler replaces it with the parent's colour as soon as the grid is placed
        ' in a container.
        With labCar
            .Dock = DockStyle.Fill
            .TextAlign = ContentAlignment.MiddleCenter
            .BackColor = BackgroundColor
            .BorderStyle = BorderStyle.Fixed3D
            .Visible = False
            .Font = f
            .Text = "Elaborazione in corso..."
            .BringToFront()
        End With

        ' Adding labCar to the grid's own Controls collection, with Dock Fill, lets it cover rows
        ' and headers alike while a query runs.
        Me.Controls.Add(labCar)

    End Sub

    ' Variabili private
    Private dsEleSlv As DataSet                                 ' DataSet usato per la frm
    ''' <summary>
    ''' Source of every table name and SQL fragment used by fillNdg, ReDrawEle, ReFillEle and
    ''' WidenRightColumn, so it must be assigned before the first fill.
    ''' </summary>
    Private sctFrmSlv As sctFrmGstEdi                           ' sctLocal struct con le informazione della GestEdi che creo sulla base del caricamento da xml della frm
    ''' <summary>
    ''' Filter suffix; besides narrowing the query, a non-empty value makes ReFillEle colour the
    ''' parent yellow or red according to the row count.
    ''' </summary>
    Private strSqlWhrFilSlv As String                           ' Stringa (suffisso) ricerca da Filtro
    Private disSlv As Boolean
    Private timEna As Boolean = True
    ''' <summary>
    ''' Provider name handed to DBWrapper.GetADONETWrapper; the value "OLEDB" takes its own
    ''' connection-string branch in each method here.
    ''' </summary>
    Private datProSlv As String
    ''' <summary>
    ''' Inserted in double quotes as the schema qualifier of every table name in the SQL built by
    ''' this class.
    ''' </summary>
    Private nomDbSlv As String                                  'Nome del db di lavoro
    Private cnnStrSlv As String                                 'Stringa di connessione per l'accesso al db
    ''' <summary>
    ''' Reset to 0 at the start of each ReDrawEle pass and incremented only for columns actually
    ''' added to the table style; WidenRightColumn treats index NumCmpAtt - 1 as the last column.
    ''' </summary>
    Private NumCmpAtt As Integer                                ' Numero del Componenti Attivi nella griglia
    Private abilitaMenu As Boolean
    ''' <summary>
    ''' When True, fillNdg runs CopiaRecordClonati before redrawing and reloading.
    ''' </summary>
    Private copRecCloSlv As Boolean = False
    ''' <summary>
    ''' When True, fillNdg does nothing at all, and the NoFill setter switches the overlay text to
    ''' the search prompt.
    ''' </summary>
    Private noFilSlv As Boolean

    ' Proprietà per la Struttura dei parametri della frm
    Public Property sctFrm() As RENVENIX.Glb.sctFrmGstEdi
        Get
            Return sctFrmSlv
        End Get
        Set(ByVal Value As RENVENIX.Glb.sctFrmGstEdi)
            sctFrmSlv = Value
        End Set
    End Property

    ' Proprietà per la copia dei record clonati
    Public Property CopRecClo() As Boolean
        Get
            Return copRecCloSlv
        End Get
        Set(ByVal Value As Boolean)
            copRecCloSlv = Value
        End Set
    End Property

    ' Proprietà per accedere ad un DataSet
    Public Property dsEle() As DataSet
        Get
            Return dsEleSlv
        End Get
        Set(ByVal Value As DataSet)
            dsEleSlv = Value
        End Set
    End Property

    ' Proprietà per accedere alla Stringa di Filtro
    Public Property strSqlWhrFil() As String
        Get
            Return strSqlWhrFilSlv
        End Get
        Set(ByVal Value As String)
            strSqlWhrFilSlv = Value
        End Set
    End Property

    ' Proprietà DatPro.
    Public Property DatPro() As String
        Get
            Return datProSlv
        End Get
        Set(ByVal Value As String)
            datProSlv = Value
        End Set
    End Property

    ' Proprietà per accedere alla Stringa di Connessione al Db
    Public Property cnnStr() As String
        Get
            Return cnnStrSlv
        End Get
        Set(ByVal Value As String)
            cnnStrSlv = Value
        End Set
    End Property

    ' Proprietà per accedere al Nome del Db
    Public Property nomDb() As String
        Get
            Return nomDbSlv
        End Get
        Set(ByVal Value As String)
            nomDbSlv = Value
        End Set
    End Property

    ' Proprietà Dis.
    Public Property Dis() As Boolean
        Get
            Return disSlv
        End Get
        Set(ByVal Value As Boolean)
            disSlv = Value
        End Set
    End Property

    ' Proprietà NoFill.
    Public Property NoFill() As Boolean
        Get
            Return noFilSlv
        End Get
        Set(ByVal value As Boolean)
            ' Only the overlay text changes here; its visibility stays under the control of
            ' fillNdg and ReFillEle.
            noFilSlv = value
            If value = True Then
                labCar.Text = "Per visualizzare i dati eseguire una ricerca."
            Else
                labCar.Text = "Elaborazione in corso..."
            End If
        End Set
    End Property

    ' Proprietà per restituire l'indice della riga corrente.
    Public ReadOnly Property IndiceRigaSel() As Integer
        Get
            ' Same value the DoubleClick handler tests against -1 before raising Ndg_DoubleClick.
            Return CurrentRowIndex
        End Get
    End Property

    ' Proprietà per accedere al valore della Cella Corrente
    Public ReadOnly Property ItemCell() As Object
        Get
            ' Only DataSource is checked; the value is read through the grid's row/column indexer
            ' at the current cell.
            If Not IsNothing(DataSource) Then
                Return Me.Item(CurrentCell.RowNumber, CurrentCell.ColumnNumber)
            Else
                Return Nothing
            End If
        End Get
    End Property

    ' Metodo per la gestione della cella corrente
    Public Sub SelezionaCella(ByVal indiceRiga As Int32, ByVal indiceColonna As Int32)
        ' DataGridCell is a structure, so the declared variable is usable without New; assigning
        ' it to CurrentCell moves the selection there.
        Dim cella As DataGridCell

        cella.RowNumber = indiceRiga
        cella.ColumnNumber = indiceColonna

        CurrentCell = cella
    End Sub

    ' Gestione evento Tick timer
    Private Sub tmrFil_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrFil.Tick
        ' The timer is switched off before filling, so one enable produces exactly one fill and
        ' the timer cannot start a second fill while this one runs.
        tmrFil.Enabled = False
        fillNdg()
    End Sub

    ''' <summary>
    ''' Runs the full refresh in a fixed order: optional cloning of child rows, then building the
    ''' column styles with ReDrawEle, then loading the data with ReFillEle, which runs only when
    ''' both the select SQL and the table name are non-empty; the overlay is hidden at the end even
    ''' if ReFillEle failed and left it visible.
    ''' </summary>
    Public Sub fillNdg()
        If Not NoFill Then
            ' The rows linked to strKeyRecCloSel are copied and re-linked to strKeySel, the
            ' currently selected parent key.
            If copRecCloSlv Then CopiaRecordClonati(datProSlv, cnnStrSlv, sctFrmSlv.strNomTabReaSin, sctFrmSlv.strNomCmpRifPad, sctFrmSlv.strKeySel, sctFrmSlv.strKeyRecCloSel)
            ' Le colonne prima dei dati: sotto Mono la griglia gia' legata non mostra le colonne aggiunte dopo.
            ReDrawEle(Me, sctFrmSlv.strSqlEleSlv, sctFrmSlv.strNomTabReaEle, sctFrmSlv.strNomTabGenEle, sctFrmSlv.strNomTabCnfCmpEle)
            If sctFrmSlv.strSqlEleSlv <> "" And sctFrmSlv.strNomTabReaEle <> "" Then ReFillEle(datProSlv, cnnStrSlv, sctFrmSlv.strNomTabReaEle, sctFrmSlv.strSqlEleSlv, sctFrmSlv.strSqlWhrResSlv, strSqlWhrFilSlv, dsEleSlv)
            labCar.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Reads every row of the table whose parent-reference column equals the source key and, for
    ''' each one, builds and runs an INSERT that copies every column except idkey, with the parent
    ''' column set to the target key; it returns False if the reader could not be opened, otherwise
    ''' the result of Disconnetti.
    ''' </summary>
    Private Function CopiaRecordClonati(ByVal datProTmp As String, ByVal cnnStrTmp As String, ByVal strNomTabPriTmp As String, _
                                        ByVal strNomCmpRifPadTmp As String, ByVal strKeySelTmp As String, ByVal strKeyRecCloSelTmp As String) As Boolean
        Dim rst, rst1 As IDataReader
        ' For the "OLEDB" provider the connection string is not assigned here.
        Dim dbw As Renvenix.Dat.DBWrapper = Renvenix.Dat.DBWrapper.GetADONETWrapper(datProTmp)
        If datProTmp = "OLEDB" Then
        Else
            dbw.ConnectionString = cnnStrTmp
        End If
        Dim strAux As String
        Dim strOrdTmp As String = ""

        ' Probe for an "ord" column: if the query succeeds, the clones are read, and so inserted,
        ' in ord order; any exception simply means the rows are copied in whatever order the table
        ' returns them.
        Try
            'Struttura la query di selezione del nuovo record in base alla esistenza del campo "ord"
            rst = dbw.ExecuteReader("SELECT ord FROM """ + nomDbSlv + """." + strNomTabPriTmp + " LIMIT 1", True)
            strOrdTmp = " ORDER BY ord "
        Catch e As Exception
            strOrdTmp = ""
        End Try

        ' Single quotes in the source key are doubled so that the value stays one SQL string
        ' literal.
        rst = dbw.ExecuteReader("SELECT * FROM """ + nomDbSlv + """." + strNomTabPriTmp + " WHERE " + strNomCmpRifPadTmp + "='" + Replace(strKeyRecCloSelTmp, "'", "''") + "'" + strOrdTmp)

        If IsNothing(rst) Then
            Disconnetti(dbw)
            Return False
        End If

        Do While rst.Read

            ' The column list and the VALUES list are built in parallel, field by field, so their
            ' positions always match.
            Dim strQueSelTmp As String = "("
            Dim strQueInsTmp As String = " VALUES("
            Dim strValQueTmp As String

            For i As Integer = 0 To rst.FieldCount - 1
                ' idkey appears in neither list, so each new row gets no copied key.
                If rst.GetName(i) <> "idkey" Then

                    strQueSelTmp &= rst.GetName(i)

                    If rst.GetName(i) = strNomCmpRifPadTmp Then
                        strQueInsTmp &= "'" & Replace(strKeySelTmp, "'", "''") & "'"
                    Else

                        If IsDBNull(rst(i)) Then
                            strValQueTmp = "NULL"
                        Else

                            ' The literal format is chosen from the CLR type name of the field.
                            Select Case rst.GetFieldType(i).Name
                                Case "Date", "DateTime"
                                    ' A value with month 3, day 5 and time 14:30 becomes
                                    ' '3/5/<year> 14:30:00', month first, whatever the current
                                    ' culture.
                                    strValQueTmp = "'" & CDate(rst(i)).Month.ToString() & "/" & CDate(rst(i)).Day.ToString() & _
                                        "/" & CDate(rst(i)).Year.ToString() & " " & CDate(rst(i)).TimeOfDay.ToString() & "'"
                                Case "Int32", "Int16", "Integer", "Int64"
                                    ' Integer types are written unquoted.
                                    strValQueTmp = CInt(rst(i)).ToString
                                Case "Double", "Single"
                                    ' A comma decimal separator is turned into a dot, so 3,5 is
                                    ' written as '3.5'.
                                    strValQueTmp = "'" & Replace(rst(i), ",", ".") & "'"
                                Case "Boolean"
                                    ' Assigning a Boolean to a String yields "True" or "False",
                                    ' written unquoted.
                                    strValQueTmp = rst(i)
                                Case "Byte[]"
                                    ' Binary data is re-read with a second query that asks the
                                    ' database for an escape-encoded text copy of this same
                                    ' column, keyed by the current row's idkey.
                                    rst1 = dbw.ExecuteReader("SELECT encode(" & rst.GetName(i) & ",'escape') AS " & _
                                        rst.GetName(i) & " FROM """ & nomDbSlv & """." & strNomTabPriTmp & " WHERE idkey='" & rst("idkey") & "'")
                                    If Not IsNothing(rst1) Then
                                        If rst1.Read Then
                                            strValQueTmp = rst1(rst.GetName(i))
                                            ' Backslashes and single quotes are replaced by the
                                            ' escape sequences shown, so the encoded text survives
                                            ' inside the quoted literal.
                                            strValQueTmp = Replace(strValQueTmp, "\\", "\\134")
                                            strValQueTmp = Replace(strValQueTmp, "'", "\\047")
                                            strValQueTmp = "'" & strValQueTmp & "'"
                                        End If
                                    End If
                                Case Else
                                    ' Any other type becomes a quoted string with its single
                                    ' quotes doubled.
                                    strValQueTmp = "'" & Replace(rst(i), "'", "''") & "'"
                            End Select

                        End If

                        strQueInsTmp &= strValQueTmp

                    End If

                    ' Commas are placed by field index, so no separator follows the last field.
                    If i < rst.FieldCount - 1 Then
                        strQueSelTmp &= ","
                        strQueInsTmp &= ","
                    End If
                End If
            Next

            strQueSelTmp &= ")"
            strQueInsTmp &= ")"

            ' Each INSERT has its own Try: a failed row produces a message box and the loop moves
            ' on to the next source row.
            Try
                dbw.ExecuteNonQuery("INSERT INTO """ + nomDbSlv + """." + strNomTabPriTmp & " " & strQueSelTmp & strQueInsTmp)
            Catch ex As Exception
                MsgBox("Errore." & vbCrLf & "Riga tabella " & strNomTabPriTmp & " non clonata." & vbCrLf & ex.Message)
            End Try

        Loop

        rst.Close()
        rst.Dispose()

        Return Disconnetti(dbw)

    End Function

    ''' <summary>
    ''' Shows the overlay, joins the residual condition, the filter and sctFrm.strSqlResSlv into a
    ''' WHERE clause placed before any ORDER BY, loads the result into dsEle and binds the grid to
    ''' the named table; it returns True on success and False after any exception, in which case the
    ''' overlay stays visible.
    ''' </summary>
    Public Function ReFillEle(ByVal datProTmp As String, ByVal cnnStrTmp As String, ByVal strNomTabPriTmp As String, ByVal strSqlEleTmp As String, _
                              ByVal strSqlWhrResTmp As String, ByVal strSqlWhrFilTmp As String, ByRef dsTmp As DataSet) As Boolean
        labCar.Visible = True
        Try
            Dim dbW As Renvenix.Dat.DBWrapper = Renvenix.Dat.DBWrapper.GetADONETWrapper(datProTmp)
            Dim strAux As String = String.Empty
            Dim strSqlTmp As String
            Dim i As Integer

            If datProTmp = "OLEDB" Then
                ' strAux is empty here, so OLEDB only gets a trailing ";".
                dbW.ConnectionString = cnnStrTmp & strAux & ";"
            Else
                dbW.ConnectionString = cnnStrTmp
            End If

            ' La pulizia della Tabella non deve essere istantanea altrimenti ottieni un effetto anti-estetico.
            ' LA spazzatura recata dalla clear verra a completo carico del GC, salvo variazioni sul tema devo verificare compatibilita con la
            ' MakeEnabled che richiama questa procedura.
            If Not dsEle.Tables.Item(strNomTabPriTmp) Is Nothing Then dsEle.Tables.Item(strNomTabPriTmp).Clear()

            ' Preparazione della Query
            ' Lascio la doppia condizione per compatibilita con i vecchi moduli
            Dim strSqlTot As String
            ' With residual "a=1" and filter "b=2" the result is "a=1 AND b=2"; when only one of
            ' them is set, that one is used alone.
            If strSqlWhrResTmp = "" And strSqlWhrFilTmp <> "" Then
                strSqlTot = strSqlWhrFilTmp
            ElseIf strSqlWhrResTmp <> "" And strSqlWhrFilTmp = "" Then
                strSqlTot = strSqlWhrResTmp
            ElseIf strSqlWhrResTmp = "" And strSqlWhrFilTmp = "" Then
                strSqlTot = ""
            Else
                strSqlTot = strSqlWhrResTmp & " AND " & strSqlWhrFilTmp
            End If
            ' InStrRev returns the 1-based position of the last "ORDER BY", or 0 when there is
            ' none, so the WHERE clause is inserted before the ordering.
            i = InStrRev(strSqlEleTmp.ToUpper, "ORDER BY")
            If strSqlTot <> "" Then
                'Aggiunta nella Query della condizione di Filtro e l'ordinamento x la colonna scelta
                If i = 0 Then
                    ' Whenever strSqlTot is non-empty, sctFrm.strSqlResSlv is always joined to it
                    ' with AND.
                    dsEle = dbW.GetDataSet(strSqlEleTmp & " WHERE " & strSqlTot & " AND " & sctFrmSlv.strSqlResSlv, strNomTabPriTmp, False, True)
                Else
                    ' For "SELECT x FROM t ORDER BY x", i is 17; inserting at index 16 gives
                    ' "SELECT x FROM t  WHERE ... ORDER BY x".
                    strSqlEleTmp = strSqlEleTmp.Insert(i - 1, " WHERE " & strSqlTot & " AND " & sctFrmSlv.strSqlResSlv & " ")
                    dsEle = dbW.GetDataSet(strSqlEleTmp, strNomTabPriTmp, False, True)
                End If
                'Eliminare colore su applicazione filtro
                If strSqlWhrFil <> "" Then
                    If Not IsNothing(Me.Parent) Then
                        If dsEle.Tables(0).Rows.Count > 0 Then
                            Me.Parent.BackColor = Color.Yellow
                        Else
                            Me.Parent.BackColor = Color.Red
                        End If
                    End If
                Else
                    If Not IsNothing(Me.Parent) Then Me.Parent.BackColor = SystemColors.Control
                End If
            ElseIf sctFrmSlv.strSqlResSlv <> "" Then
                ' Caso in cui la ricerca del ListView abbia come parametri dei link a tabelle secondarie
                ' O parametri di ricerca della tabella principale
                If i = 0 Then
                    dsEle = dbW.GetDataSet(strSqlEleTmp & " WHERE " & sctFrmSlv.strSqlResSlv, strNomTabPriTmp, False, True)
                Else
                    strSqlEleTmp = strSqlEleTmp.Insert(i - 1, " WHERE " & sctFrmSlv.strSqlResSlv & " ")
                    dsEle = dbW.GetDataSet(strSqlEleTmp, strNomTabPriTmp, False, True)
                End If
            Else
                ' With no condition of any kind, the select SQL runs unchanged.
                dsEle = dbW.GetDataSet(strSqlEleTmp, strNomTabPriTmp, False, True)
            End If

            ' Binding to the named table lets the DataGridTableStyle that ReDrawEle mapped to that
            ' name apply.
            Me.DataSource = dsEle.Tables(strNomTabPriTmp)
            ' Al chiamante che passa la proprieta' dsEle torna il DataSet nuovo, non quello di prima.
            dsTmp = dsEle
            ' The connection is released only on the success path.
            Disconnetti(dbW)

        Catch ex As Exception
            ' Three separate message boxes show the message, the source and the stack trace.
            MsgBox(ex.Message & " da Refillele " & Me.Name)
            MsgBox(ex.Source)
            MsgBox(ex.StackTrace)
            Return False
        End Try
        labCar.Visible = False
        Return True
    End Function

    ''' <summary>
    ''' Walks the field list of StrSqlEle between "SELECT " and "FROM", looks up each field's
    ''' display settings in the configuration table and adds a matching column style; it returns
    ''' False when the SQL does not start with SELECT.
    ''' </summary>
    Public Function ReDrawEle(ByVal DatGrd As System.Windows.Forms.DataGrid, ByVal StrSqlEle As String, _
                              ByVal strNomTabReaEle As String, ByVal strNomTabGenEle As String, _
                              ByVal strNomTabCnfCmpEle As String) As Boolean

        ' Funzione per la ridenominazione dei componenti in fase di MakeEnabled
        ' In alcuni casi e' necessario leggere un'altra tabella per verificare il nome del cpt da caricare.
        ' Ex.: In una agenda e' previsto il nome degli utenti e non il codice.
        Dim intPunTe1 As Integer, intPunVir As Integer, intInizio As Integer, intPunTe3 As Integer, intPunTe2 As Integer   ' Variabili per composizione della strutture di ricerca dei campi
        Dim strQuery As String
        Dim rsrAux As IDataReader
        Dim strNomCmp As String
        Dim strNomVal As String
        Dim strNomTabAux As String

        ' An empty generic-table name falls back to the one in sctFrm.
        If strNomTabGenEle = String.Empty Then
            strNomTabGenEle = sctFrmSlv.strNomTabGenEle
        End If

        Dim strAux As String = String.Empty

        ' Innanzitutto mi ricavo il nome dei campi da mettere in lista
        ' Tutta la query di selezione deve essere formattata con il nome dei campi distanziati da UNA VIRGOLA e uno spazio oppure "[" "]"
        If Microsoft.VisualBasic.Left(UCase(StrSqlEle), 6) = "SELECT" Then
            ' Position 8 is the first character after "SELECT ".
            intPunVir = 8
            ' The field list ends just before the first "FROM"; the loop stops once the cursor
            ' reaches it.
            intPunTe1 = InStr(StrSqlEle.ToUpper, "FROM")
            ' Verifico se nella query di selezione e' stata inserita la definizione della Tabella principale
            intPunTe3 = InStr(StrSqlEle, "=")
            If intPunTe3 <> 0 Then
                intPunTe2 = InStr(intPunTe3 + 2, StrSqlEle, ".")
                If intPunTe2 = 0 Then intPunTe2 = Len(StrSqlEle) + 1
                strNomTabAux = Mid(StrSqlEle, intPunTe3 + 2, intPunTe2 - (intPunTe3 + 2))
            Else
                intPunTe3 = InStr(StrSqlEle.ToUpper, "FROM")
                intPunTe2 = InStr(intPunTe3 + 5, StrSqlEle, " ")
                If intPunTe2 = 0 Then intPunTe2 = Len(StrSqlEle) + 1
                strNomTabAux = Mid(StrSqlEle, intPunTe3 + 5, intPunTe2 - (intPunTe3 + 5))
            End If
            intInizio = intPunVir
            ' With no comma, the single field runs up to the character before FROM.
            intPunTe2 = InStr(intInizio, StrSqlEle, ",")
            If intPunTe2 = 0 Then intPunTe2 = intPunTe1 - 1
            Dim dbw As Renvenix.Dat.DBWrapper = Renvenix.Dat.DBWrapper.GetADONETWrapper(datProSlv)
            If datProSlv = "OLEDB" Then
                dbw.ConnectionString = cnnStr & strAux
            Else
                dbw.ConnectionString = cnnStr
            End If
            Dim tsTmp As New DataGridTableStyle
            NumCmpAtt = 0
            Do
                ' For "SELECT a, t.b FROM t": FROM is at 15, the first pass takes positions 8..8
                ' giving "a", and the second starts at 11 and takes "t.b", which yields "b".
                strNomCmp = Mid(StrSqlEle, intInizio, intPunTe2 - intInizio)
                ' Verifico se l'ultimo campo e il campo dell'ultima virgola.
                If InStr(strNomCmp.ToUpper, "FROM") <> 0 Then
                    ' A "FROM" found inside the slice means the comma search passed FROM; the
                    ' field is cut just before the space that precedes FROM.
                    strNomCmp = Mid(strNomCmp, 1, InStr(strNomCmp.ToUpper, "FROM") - 2)
                    If InStr(1, strNomCmp, ".") <> 0 Then
                        strNomVal = Mid(strNomCmp, InStr(1, strNomCmp, ".") + 1, Len(strNomCmp) - InStr(1, strNomCmp, "."))
                    Else
                        strNomVal = strNomCmp
                    End If
                Else
                    ' With no dot, InStr returns 0 and Mid takes the whole string, so unqualified
                    ' names pass through unchanged.
                    strNomVal = Mid(strNomCmp, InStr(1, strNomCmp, ".") + 1, Len(strNomCmp) - InStr(1, strNomCmp, "."))
                End If

                ' "[Nome]" becomes "Nome".
                If Mid(strNomVal, 1, 1) = "[" Then
                    strNomVal = Mid(strNomVal, 2, Len(strNomVal) - 2)
                End If

                If InStr(strNomVal.ToUpper, " AS ") <> 0 Then
                    ' An alias wins: "x AS y" yields "y", matched case-insensitively.
                    strNomVal = Mid(strNomVal, InStr(strNomVal, " AS ", CompareMethod.Text) + 4)
                End If

                ' The config row for this field supplies riftipcnt (the column kind), nomext (the
                ' header) and dimw (the width).
                rsrAux = dbw.ExecuteReader("SELECT " & sctFrmSlv.strNomTabCnfCmpEle & ".* FROM """ & nomDbSlv & """." & _
                    sctFrmSlv.strNomTabCnfCmpEle & " WHERE ((" & sctFrmSlv.strNomTabCnfCmpEle & ".rifopzcnftabgenele='" & _
                    strNomTabGenEle & "') AND (" & sctFrmSlv.strNomTabCnfCmpEle & ".NomCmp='" & strNomVal & "'" & "))")

                ' A field with no config row gets no column and is not counted in NumCmpAtt.
                If rsrAux.Read Then
                    Select Case rsrAux("riftipcnt").ToString
                        Case "tb", "dtp", "tbr", "dtpd", "dtpt", "tbw", "tbv"
                            Dim tscTmp As System.Windows.Forms.DataGridTextBoxColumn = New System.Windows.Forms.DataGridTextBoxColumn
                            ' The style is mapped to the table name that ReFillEle later binds,
                            ' which is how the grid picks this style.
                            tsTmp.MappingName = sctFrmSlv.strNomTabReaEle
                            Select Case rsrAux("riftipcnt").ToString
                                Case "tb", "tbr"
                                    ' "tb" and "tbr" use the multiline column, left-aligned and
                                    ' read-only.
                                    tscTmp = New ndgMultilineColumn
                                    With CType(tscTmp, ndgMultilineColumn)
                                        .MappingName = strNomVal
                                        .HeaderText = rsrAux("nomext")
                                        .Width = rsrAux("dimw")
                                        .Alignment = HorizontalAlignment.Left
                                        .Format = ""
                                        .ReadOnly = True
                                    End With
                                Case "dtpd"
                                    tscTmp = New DataGridTextBoxColumn
                                    With tscTmp
                                        .MappingName = strNomVal
                                        .HeaderText = rsrAux("nomext")
                                        .Width = rsrAux("dimw")
                                        ' "dtpd" shows the date only; "dtp" also shows hours and
                                        ' minutes separated by a dot.
                                        .Format = "dd/MM/yyyy"
                                        .ReadOnly = True
                                    End With
                                Case "dtp"
                                    tscTmp = New DataGridTextBoxColumn
                                    With tscTmp
                                        .MappingName = strNomVal
                                        .HeaderText = rsrAux("nomext")
                                        .Width = rsrAux("dimw")
                                        .Format = "dd/MM/yyyy HH.mm"
                                        .ReadOnly = True
                                    End With
                                Case "tbv"
                                    tscTmp = New ndgMultilineColumn
                                    With tscTmp
                                        .MappingName = strNomVal
                                        .HeaderText = rsrAux("nomext")
                                        .Width = rsrAux("dimw")
                                        ' "tbv" applies numeric format "N".
                                        .Format = "N"
                                        .Alignment = HorizontalAlignment.Left
                                        .ReadOnly = True
                                    End With
                            End Select
                            ' An empty NullText shows database nulls as blank cells instead of the
                            ' default "(null)".
                            tscTmp.NullText = ""

                            ' When no style with this name exists yet, the indexer yields Nothing
                            ' and the call fails with error 91; Resume Next lets the code catch
                            ' that and add tsTmp with the column. The handler stays active for the
                            ' rest of the procedure, so later runtime errors are skipped too.
                            On Error Resume Next
                            Err.Clear()
                            ' Tento l'aggiunta nella lista di questa colonna
                            TableStyles(sctFrmSlv.strNomTabReaEle).GridColumnStyles.Add(tscTmp)
                            ' Nel caso in cui l'aggiunta della col non avvenga in quanto la lista delle colonne non e'
                            ' stata istanziata istanzio il TableStyle e ritento la scrittura
                            If Err.Number = 91 Then
                                tsTmp.GridColumnStyles.Add(tscTmp)
                                ' This runs only for the first column; after that tsTmp is in
                                ' TableStyles, so later columns are added through the indexer.
                                TableStyles.Add(tsTmp)
                            End If
                            tscTmp = Nothing
                            NumCmpAtt = NumCmpAtt + 1
                        ' "cb" and "pb" add no column and are not counted.
                        Case "cb"
                        Case "pb"
                        Case "chk"
                            Dim tsbTmp As New System.Windows.Forms.DataGridBoolColumn
                            tsTmp.MappingName = sctFrmSlv.strNomTabReaEle
                            ' Colonna del Boolean, invece di tbcBoolean uso tbcLogico con i valori vero falso.
                            With tsbTmp
                                .MappingName = strNomVal
                                .HeaderText = rsrAux("nomext")
                                .Width = rsrAux("dimw")
                                ' La lettura logica del campo selected deve essere False come valore per note
                                ' (senza NullValue = False: sotto Mono mostra False come nullo e lo riscrive DBNull)
                                If strNomVal = "selected" Then
                                    ' Only the "selected" column is editable and refuses null.
                                    .ReadOnly = False
                                    .AllowNull = False
                                End If
                                .Alignment = HorizontalAlignment.Center
                            End With
                            On Error Resume Next
                            Err.Clear()
                            ' Tento l'aggiunta nella lista di questa colonna
                            TableStyles(sctFrmSlv.strNomTabReaEle).GridColumnStyles.Add(tsbTmp)
                            ' Nel caso in cui l'aggiunta della col non avvenga in quanto la lista delle colonne non e'
                            ' stata istanziata istanzio il TableStyle e ritento la scrittura
                            If Err.Number = 91 Then
                                tsTmp.GridColumnStyles.Add(tsbTmp)
                                TableStyles.Add(tsTmp)
                            End If
                            tsbTmp = Nothing
                            NumCmpAtt = NumCmpAtt + 1
                        Case Else
                            ' Any unknown kind shows a message and adds no column.
                            MsgBox("Tipo di dati non Gestito!!!")
                    End Select
                    ' Si contano solo le colonne aggiunte: WidenRightColumn allarga l'ultima.
                End If

                rsrAux.Close()
                ' The cursor skips the comma and the following space, which is why fields must be
                ' separated by ", ".
                intInizio = intPunTe2 + 2
                intPunTe2 = InStr(intInizio + 1, StrSqlEle, ",")
                If intPunTe2 = 0 Then intPunTe2 = intPunTe1 - 1
            Loop Until intInizio >= intPunTe1

            ' Only the last reader opened is disposed; each earlier one was closed inside the
            ' loop.
            rsrAux.Dispose()

            Disconnetti(dbw)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Adds the row-header width to the widths of the counted columns except the last, and if the
    ''' sum is still under the available width, sets the last column to the remainder. With client
    ''' width 500, scrollbar 17 and margin 4, 479 is available; header 20 plus columns of 100 and
    ''' 150 gives 270, so the last column becomes 209.
    ''' </summary>
    Public Sub WidenRightColumn()
        Const costTer As Integer = 4

        Dim iNumCmpAtt As Integer = NumCmpAtt
        Dim intTotLar As Integer
        Dim Cont As Integer
        Dim intTotLarGri As Integer

        intTotLarGri = Me.ClientSize.Width - Me.VertScrollBar.Width - costTer
        If Not IsNothing(Me.TableStyles(sctFrmSlv.strNomTabReaEle)) Then
            intTotLar = Me.TableStyles(sctFrmSlv.strNomTabReaEle).RowHeaderWidth
            Cont = 0
            ' Summing stops early once the running total reaches the available width.
            Do While Cont < iNumCmpAtt - 1 And intTotLar < intTotLarGri
                intTotLar = intTotLar + Me.TableStyles(sctFrmSlv.strNomTabReaEle).GridColumnStyles(Cont).Width
                Cont = Cont + 1
            Loop
            ' If the columns already fill the space, the last column keeps its configured width.
            If intTotLar < intTotLarGri Then Me.TableStyles(sctFrmSlv.strNomTabReaEle).GridColumnStyles(iNumCmpAtt - 1).Width = intTotLarGri - intTotLar
        End If
    End Sub

    Private Sub RENVENIXDataGrid_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ParentChanged
        ' The grid and its overlay take the new container's colour.
        If Not IsNothing(Me.Parent) Then
            Me.BackColor = Me.Parent.BackColor
            labCar.BackColor = Me.Parent.BackColor
        End If
    End Sub

    Private Sub RENVENIXDataGrid_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Runs only when data is bound and a table name is known, so the style lookup has a name
        ' to use.
        If Not IsNothing(Me) AndAlso Not IsNothing(DataSource) AndAlso sctFrmSlv.strNomTabReaEle <> "" Then WidenRightColumn()
    End Sub


    'Gestione eventi del context menu.
    Private Sub RENVENIXDataGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' A new menu is built on each right click; its items do nothing here except raise the
        ' matching public events for the host form.
        If e.Button = MouseButtons.Right Then

            Dim ctxMnu As New ContextMenu
            With ctxMnu.MenuItems
                .Add("Nuovo", AddressOf mnuNew_Click)
                .Add("Modifica singolo", AddressOf mnuEdiSin_Click)
                .Add("Modifica elenco", AddressOf mnuEdiEle_Click)
                .Add("Modifica tutto", AddressOf mnuEdiAll_Click)
                .Add("Elimina", AddressOf mnuEli_Click)
                ' "-" adds a separator line.
                .Add("-")
                .Add("Clona", AddressOf mnuClo_Click)
                .Add("Filtra", AddressOf mnuFil_Click)
                .Add("-")
                .Add("Sposta giu", AddressOf mnuGiu_Click)
                .Add("Sposta su", AddressOf mnuSu_Click)
            End With
            Dim pnt As New Point(e.X, e.Y)
            ctxMnu.Show(Me, pnt)


        End If
    End Sub

    'Sub eventi del context menu
    Public Event mnuNewNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' The host form handles these events; no action on data happens in this class.
    ''' </summary>
    Public Event mnuEliNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event mnuFilNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event mnuCloNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event mnuSuNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event mnuGiuNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event mnuEdiSinNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event mnuEdiAllNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event mnuEdiEleNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    Private Sub mnuNew_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Each handler forwards the clicked MenuItem as sender, together with its arguments.
        RaiseEvent mnuNewNdg_Click(sender, e)
    End Sub

    Private Sub mnuEdiSin_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent mnuEdiSinNdg_Click(sender, e)
    End Sub

    Private Sub mnuEdiAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent mnuEdiAllNdg_Click(sender, e)
    End Sub

    Private Sub mnuEdiEle_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent mnuEdiEleNdg_Click(sender, e)
    End Sub

    Private Sub mnuEli_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent mnuEliNdg_Click(sender, e)
    End Sub

    Private Sub mnuFil_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent mnuFilNdg_Click(sender, e)
    End Sub

    Private Sub mnuClo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent mnuCloNdg_Click(sender, e)
    End Sub

    Private Sub mnuGiu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent mnuGiuNdg_Click(sender, e)
    End Sub

    Private Sub mnuSu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent mnuSuNdg_Click(sender, e)
    End Sub

    'Double click.
    Public Event Ndg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    Private Sub RENVENIXDataGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        ' The event is raised only when a current row exists.
        If Me.CurrentRowIndex <> -1 Then
            RaiseEvent Ndg_DoubleClick(sender, e)
        End If
    End Sub

    'Scroll.
    Private Sub RENVENIXDataGrid_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Scroll
        ' Forces a full repaint after each scroll.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Same setup as the parameterless constructor, except that timEna is set from the argument
    ''' before initialization.
    ''' </summary>
    Public Sub New(ByVal valTimEna As Boolean)
        MyBase.New()

        timEna = valTimEna

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        Dim f As System.Drawing.Font = New System.Drawing.Font("Microsoft Sans Serif", 16, FontStyle.Bold)

        With labCar
            .Dock = DockStyle.Fill
            .TextAlign = ContentAlignment.MiddleCenter
            .BackColor = BackgroundColor
            .BorderStyle = BorderStyle.Fixed3D
            .Visible = False
            .Font = f
            .Text = "Elaborazione in corso..."
            .BringToFront()
        End With

        Me.Controls.Add(labCar)

    End Sub
End Class
End Namespace
